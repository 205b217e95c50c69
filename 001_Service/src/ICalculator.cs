/*
 * Declares the four arithmetic operations as the service contract the host exposes; its namespace
 * qualifies the operations in messages and metadata.
 */
using System.ServiceModel;

namespace Service
{
    [ServiceContract(Namespace = "http://schemas.sample.example/Calculator")]
    public interface ICalculator
    {
        [OperationContract]
        double Sum(double x, double y);

        [OperationContract]
        double Mul(double x, double y);

        [OperationContract]
        double Sub(double x, double y);

        [OperationContract]
        double Div(double x, double y);
    }
}
