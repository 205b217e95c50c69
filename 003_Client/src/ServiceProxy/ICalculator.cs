namespace Client.ServiceProxy {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://schemas.sample.example/Calculator", ConfigurationName="ServiceProxy.ICalculator")]
    public interface ICalculator {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://schemas.sample.example/Calculator/ICalculator/Sum", ReplyAction="http://schemas.sample.example/Calculator/ICalculator/SumResponse")]
        double Sum(double x, double y);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://schemas.sample.example/Calculator/ICalculator/Mul", ReplyAction="http://schemas.sample.example/Calculator/ICalculator/MulResponse")]
        double Mul(double x, double y);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://schemas.sample.example/Calculator/ICalculator/Sub", ReplyAction="http://schemas.sample.example/Calculator/ICalculator/SubResponse")]
        double Sub(double x, double y);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://schemas.sample.example/Calculator/ICalculator/Div", ReplyAction="http://schemas.sample.example/Calculator/ICalculator/DivResponse")]
        double Div(double x, double y);
    }
}
