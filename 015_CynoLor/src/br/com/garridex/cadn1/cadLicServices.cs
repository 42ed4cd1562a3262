namespace CynoLor.br.com.garridex.cadn1 {
    using System.Diagnostics;
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System;
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="cadLicServicesSoap", Namespace="http://tempuri.org/")]
    public class cadLicServices : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        private System.Threading.SendOrPostCallback broadcastMensagemOperationCompleted;
        
        private System.Threading.SendOrPostCallback marcaMensagemComoLidaOperationCompleted;
        
        private System.Threading.SendOrPostCallback updateLicOperationCompleted;
        
        private System.Threading.SendOrPostCallback getFullLicOperationCompleted;
        
        private System.Threading.SendOrPostCallback getListaResumoAcessoOperationCompleted;
        
        private System.Threading.SendOrPostCallback getLoginsCadN1OperationCompleted;
        
        private bool useDefaultCredentialsSetExplicitly;
        
        /// <remarks/>
        public cadLicServices() {
            this.Url = global::CynoLor.Properties.Settings.Default.CynoLor_br_com_garridex_cadn1_cadLicServices;
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
        public new string Url {
            get {
                return base.Url;
            }
            set {
                if ((((this.IsLocalFileSystemWebService(base.Url) == true) 
                            && (this.useDefaultCredentialsSetExplicitly == false)) 
                            && (this.IsLocalFileSystemWebService(value) == false))) {
                    base.UseDefaultCredentials = false;
                }
                base.Url = value;
            }
        }
        
        /// <remarks/>
        public new bool UseDefaultCredentials {
            get {
                return base.UseDefaultCredentials;
            }
            set {
                base.UseDefaultCredentials = value;
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
        public event broadcastMensagemCompletedEventHandler broadcastMensagemCompleted;
        
        /// <remarks/>
        public event marcaMensagemComoLidaCompletedEventHandler marcaMensagemComoLidaCompleted;
        
        /// <remarks/>
        public event updateLicCompletedEventHandler updateLicCompleted;
        
        /// <remarks/>
        public event getFullLicCompletedEventHandler getFullLicCompleted;
        
        /// <remarks/>
        public event getListaResumoAcessoCompletedEventHandler getListaResumoAcessoCompleted;
        
        /// <remarks/>
        public event getLoginsCadN1CompletedEventHandler getLoginsCadN1Completed;
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/broadcastMensagem", RequestNamespace="http://tempuri.org/", ResponseNamespace="http://tempuri.org/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string broadcastMensagem(string mensagem, int tipoCliente) {
            object[] results = this.Invoke("broadcastMensagem", new object[] {
                        mensagem,
                        tipoCliente});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void broadcastMensagemAsync(string mensagem, int tipoCliente) {
            this.broadcastMensagemAsync(mensagem, tipoCliente, null);
        }
        
        /// <remarks/>
        public void broadcastMensagemAsync(string mensagem, int tipoCliente, object userState) {
            if ((this.broadcastMensagemOperationCompleted == null)) {
                this.broadcastMensagemOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbroadcastMensagemOperationCompleted);
            }
            this.InvokeAsync("broadcastMensagem", new object[] {
                        mensagem,
                        tipoCliente}, this.broadcastMensagemOperationCompleted, userState);
        }
        
        private void OnbroadcastMensagemOperationCompleted(object arg) {
            if ((this.broadcastMensagemCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.broadcastMensagemCompleted(this, new broadcastMensagemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/marcaMensagemComoLida", RequestNamespace="http://tempuri.org/", ResponseNamespace="http://tempuri.org/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string marcaMensagemComoLida(string cyEmpSerieEmp) {
            object[] results = this.Invoke("marcaMensagemComoLida", new object[] {
                        cyEmpSerieEmp});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void marcaMensagemComoLidaAsync(string cyEmpSerieEmp) {
            this.marcaMensagemComoLidaAsync(cyEmpSerieEmp, null);
        }
        
        /// <remarks/>
        public void marcaMensagemComoLidaAsync(string cyEmpSerieEmp, object userState) {
            if ((this.marcaMensagemComoLidaOperationCompleted == null)) {
                this.marcaMensagemComoLidaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnmarcaMensagemComoLidaOperationCompleted);
            }
            this.InvokeAsync("marcaMensagemComoLida", new object[] {
                        cyEmpSerieEmp}, this.marcaMensagemComoLidaOperationCompleted, userState);
        }
        
        private void OnmarcaMensagemComoLidaOperationCompleted(object arg) {
            if ((this.marcaMensagemComoLidaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.marcaMensagemComoLidaCompleted(this, new marcaMensagemComoLidaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/updateLic", RequestNamespace="http://tempuri.org/", ResponseNamespace="http://tempuri.org/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string updateLic(string cyEmpSerieEmp, string dtValidade, string mensagem) {
            object[] results = this.Invoke("updateLic", new object[] {
                        cyEmpSerieEmp,
                        dtValidade,
                        mensagem});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void updateLicAsync(string cyEmpSerieEmp, string dtValidade, string mensagem) {
            this.updateLicAsync(cyEmpSerieEmp, dtValidade, mensagem, null);
        }
        
        /// <remarks/>
        public void updateLicAsync(string cyEmpSerieEmp, string dtValidade, string mensagem, object userState) {
            if ((this.updateLicOperationCompleted == null)) {
                this.updateLicOperationCompleted = new System.Threading.SendOrPostCallback(this.OnupdateLicOperationCompleted);
            }
            this.InvokeAsync("updateLic", new object[] {
                        cyEmpSerieEmp,
                        dtValidade,
                        mensagem}, this.updateLicOperationCompleted, userState);
        }
        
        private void OnupdateLicOperationCompleted(object arg) {
            if ((this.updateLicCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.updateLicCompleted(this, new updateLicCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getFullLic", RequestNamespace="http://tempuri.org/", ResponseNamespace="http://tempuri.org/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public Acesso getFullLic(string cyEmpSerieEmp) {
            object[] results = this.Invoke("getFullLic", new object[] {
                        cyEmpSerieEmp});
            return ((Acesso)(results[0]));
        }
        
        /// <remarks/>
        public void getFullLicAsync(string cyEmpSerieEmp) {
            this.getFullLicAsync(cyEmpSerieEmp, null);
        }
        
        /// <remarks/>
        public void getFullLicAsync(string cyEmpSerieEmp, object userState) {
            if ((this.getFullLicOperationCompleted == null)) {
                this.getFullLicOperationCompleted = new System.Threading.SendOrPostCallback(this.OngetFullLicOperationCompleted);
            }
            this.InvokeAsync("getFullLic", new object[] {
                        cyEmpSerieEmp}, this.getFullLicOperationCompleted, userState);
        }
        
        private void OngetFullLicOperationCompleted(object arg) {
            if ((this.getFullLicCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.getFullLicCompleted(this, new getFullLicCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getListaResumoAcesso", RequestNamespace="http://tempuri.org/", ResponseNamespace="http://tempuri.org/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public ResumoAcesso[] getListaResumoAcesso() {
            object[] results = this.Invoke("getListaResumoAcesso", new object[0]);
            return ((ResumoAcesso[])(results[0]));
        }
        
        /// <remarks/>
        public void getListaResumoAcessoAsync() {
            this.getListaResumoAcessoAsync(null);
        }
        
        /// <remarks/>
        public void getListaResumoAcessoAsync(object userState) {
            if ((this.getListaResumoAcessoOperationCompleted == null)) {
                this.getListaResumoAcessoOperationCompleted = new System.Threading.SendOrPostCallback(this.OngetListaResumoAcessoOperationCompleted);
            }
            this.InvokeAsync("getListaResumoAcesso", new object[0], this.getListaResumoAcessoOperationCompleted, userState);
        }
        
        private void OngetListaResumoAcessoOperationCompleted(object arg) {
            if ((this.getListaResumoAcessoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.getListaResumoAcessoCompleted(this, new getListaResumoAcessoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getLoginsCadN1", RequestNamespace="http://tempuri.org/", ResponseNamespace="http://tempuri.org/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string[] getLoginsCadN1(string token) {
            object[] results = this.Invoke("getLoginsCadN1", new object[] {
                        token});
            return ((string[])(results[0]));
        }
        
        /// <remarks/>
        public void getLoginsCadN1Async(string token) {
            this.getLoginsCadN1Async(token, null);
        }
        
        /// <remarks/>
        public void getLoginsCadN1Async(string token, object userState) {
            if ((this.getLoginsCadN1OperationCompleted == null)) {
                this.getLoginsCadN1OperationCompleted = new System.Threading.SendOrPostCallback(this.OngetLoginsCadN1OperationCompleted);
            }
            this.InvokeAsync("getLoginsCadN1", new object[] {
                        token}, this.getLoginsCadN1OperationCompleted, userState);
        }
        
        private void OngetLoginsCadN1OperationCompleted(object arg) {
            if ((this.getLoginsCadN1Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.getLoginsCadN1Completed(this, new getLoginsCadN1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        public new void CancelAsync(object userState) {
            base.CancelAsync(userState);
        }
        
        private bool IsLocalFileSystemWebService(string url) {
            if (((url == null) 
                        || (url == string.Empty))) {
                return false;
            }
            System.Uri wsUri = new System.Uri(url);
            if (((wsUri.Port >= 1024) 
                        && (string.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) == 0))) {
                return true;
            }
            return false;
        }
    }
}
