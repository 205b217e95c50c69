/*
 * Implements the calculator contract with plain double arithmetic and writes each operation's name
 * to the console before returning.
 */
using System;

namespace Service
{
    public class CalculatorV1 : ICalculator
    {
        public double Sum(double x, double y)
        {
            Console.WriteLine("Calculator1.Sum");
            return x + y;
        }

        public double Mul(double x, double y)
        {
            Console.WriteLine("Calculator1.Mul");
            return x * y;
        }

        public double Sub(double x, double y)
        {
            Console.WriteLine("Calculator1.Sub");
            return x - y;
        }

        public double Div(double x, double y)
        {
            Console.WriteLine("Calculator1.Div");
            // Double division never throws: dividing by zero gives positive or negative infinity,
            // or NaN when x is also zero.
            return x / y;
        }
    }
}
