#pragma warning disable 1591

namespace TBXFer.TBRTService {
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(ConfigurationName="TBRTService.ITBRTService")]
    public interface ITBRTService {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ITBRTService/GetRunLogs", ReplyAction="http://tempuri.org/ITBRTService/GetRunLogsResponse")]
        byte[] GetRunLogs(byte[] Entry);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ITBRTService/GetRunLogs", ReplyAction="http://tempuri.org/ITBRTService/GetRunLogsResponse")]
        System.Threading.Tasks.Task<byte[]> GetRunLogsAsync(byte[] Entry);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ITBRTService/GetRunData", ReplyAction="http://tempuri.org/ITBRTService/GetRunDataResponse")]
        byte[] GetRunData(byte[] Entry);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ITBRTService/GetRunData", ReplyAction="http://tempuri.org/ITBRTService/GetRunDataResponse")]
        System.Threading.Tasks.Task<byte[]> GetRunDataAsync(byte[] Entry);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ITBRTService/PutRunInfo", ReplyAction="http://tempuri.org/ITBRTService/PutRunInfoResponse")]
        void PutRunInfo(byte[] Entry);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ITBRTService/PutRunInfo", ReplyAction="http://tempuri.org/ITBRTService/PutRunInfoResponse")]
        System.Threading.Tasks.Task PutRunInfoAsync(byte[] Entry);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ITBRTService/StepPercent", ReplyAction="http://tempuri.org/ITBRTService/StepPercentResponse")]
        void StepPercent(byte[] Entry);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ITBRTService/StepPercent", ReplyAction="http://tempuri.org/ITBRTService/StepPercentResponse")]
        System.Threading.Tasks.Task StepPercentAsync(byte[] Entry);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ITBRTService/KeepAlive", ReplyAction="http://tempuri.org/ITBRTService/KeepAliveResponse")]
        void KeepAlive(byte[] Entry);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ITBRTService/KeepAlive", ReplyAction="http://tempuri.org/ITBRTService/KeepAliveResponse")]
        System.Threading.Tasks.Task KeepAliveAsync(byte[] Entry);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ITBRTService/TestConnect", ReplyAction="http://tempuri.org/ITBRTService/TestConnectResponse")]
        bool TestConnect(string Key);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ITBRTService/TestConnect", ReplyAction="http://tempuri.org/ITBRTService/TestConnectResponse")]
        System.Threading.Tasks.Task<bool> TestConnectAsync(string Key);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ITBRTService/GetConfigInfo", ReplyAction="http://tempuri.org/ITBRTService/GetConfigInfoResponse")]
        byte[] GetConfigInfo(byte[] Entry);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ITBRTService/GetConfigInfo", ReplyAction="http://tempuri.org/ITBRTService/GetConfigInfoResponse")]
        System.Threading.Tasks.Task<byte[]> GetConfigInfoAsync(byte[] Entry);
    }
}

#pragma warning restore 1591
