namespace Client.ServiceProxy {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://schemas.solrevio.net/Calculator", ConfigurationName="ServiceProxy.ICalculator")]
    public interface ICalculator {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://schemas.solrevio.net/Calculator/ICalculator/Sum", ReplyAction="http://schemas.solrevio.net/Calculator/ICalculator/SumResponse")]
        double Sum(double x, double y);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://schemas.solrevio.net/Calculator/ICalculator/Mul", ReplyAction="http://schemas.solrevio.net/Calculator/ICalculator/MulResponse")]
        double Mul(double x, double y);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://schemas.solrevio.net/Calculator/ICalculator/Sub", ReplyAction="http://schemas.solrevio.net/Calculator/ICalculator/SubResponse")]
        double Sub(double x, double y);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://schemas.solrevio.net/Calculator/ICalculator/Div", ReplyAction="http://schemas.solrevio.net/Calculator/ICalculator/DivResponse")]
        double Div(double x, double y);
    }
}
