/*
 * Holds the reply types and asynchronous-completion plumbing of the licence web reference. Acesso
 * is filled by XmlSerializer from the reply's elements in the tempuri.org namespace. For each
 * service operation there is a delegate type for its Completed event and an
 * AsyncCompletedEventArgs subclass. The proxy builds that subclass from the call's result array,
 * any exception and the cancel flag, and a handler reads Result from it.
 */
namespace CynoLor.br.com.garridex.cadn1 {
    using System;
    using System.ComponentModel;
    using System.Xml.Serialization;

    // The rest of the web reference to the licence service (cadLicServices.cs): the types of its
    // replies and the completed-event types of its asynchronous calls.

    /// <remarks/>
    [Serializable()]
    [XmlType(Namespace="http://tempuri.org/")]
    public partial class Acesso {

        /// <summary>
        /// Serialized under the public property name Data_expira; it is kept as text and is never
        /// parsed as a date here.
        /// </summary>
        private string data_expiraField;

        private string mensagemField;

        /// <remarks/>
        public string Data_expira {
            get { return this.data_expiraField; }
            set { this.data_expiraField = value; }
        }

        /// <remarks/>
        public string Mensagem {
            get { return this.mensagemField; }
            set { this.mensagemField = value; }
        }
    }

    /// <remarks/>
    [Serializable()]
    [XmlType(Namespace="http://tempuri.org/")]
    public partial class ResumoAcesso {
    }

    /// <summary>
    /// Handler signature for the proxy's broadcastMensagemCompleted event; e.Result holds the
    /// service's string reply.
    /// </summary>
    public delegate void broadcastMensagemCompletedEventHandler(object sender, broadcastMensagemCompletedEventArgs e);

    public partial class broadcastMensagemCompletedEventArgs : AsyncCompletedEventArgs {
        /// <summary>
        /// The proxy's raw output values for the call; the reply value is element 0.
        /// </summary>
        private object[] results;
        /// <summary>
        /// Internal, so only the proxy in this assembly can build these; exception and cancelled go
        /// to the base class and govern Result.
        /// </summary>
        internal broadcastMensagemCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        /// <summary>
        /// RaiseExceptionIfNecessary runs before the cast: if the call failed, reading Result
        /// throws a TargetInvocationException wrapping the error, and if it was cancelled it throws
        /// InvalidOperationException, so results is never read in either case.
        /// </summary>
        public string Result {
            get { this.RaiseExceptionIfNecessary(); return ((string)(this.results[0])); }
        }
    }

    public delegate void marcaMensagemComoLidaCompletedEventHandler(object sender, marcaMensagemComoLidaCompletedEventArgs e);

    public partial class marcaMensagemComoLidaCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal marcaMensagemComoLidaCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        /// <summary>
        /// Same pattern as above: reading Result after a failed or cancelled call throws instead of
        /// returning null.
        /// </summary>
        public string Result {
            get { this.RaiseExceptionIfNecessary(); return ((string)(this.results[0])); }
        }
    }

    public delegate void updateLicCompletedEventHandler(object sender, updateLicCompletedEventArgs e);

    public partial class updateLicCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal updateLicCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        /// <summary>
        /// A handler should check e.Error and e.Cancelled first, because this getter throws in both
        /// cases.
        /// </summary>
        public string Result {
            get { this.RaiseExceptionIfNecessary(); return ((string)(this.results[0])); }
        }
    }

    public delegate void getFullLicCompletedEventHandler(object sender, getFullLicCompletedEventArgs e);

    public partial class getFullLicCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal getFullLicCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        /// <summary>
        /// Returns the deserialized Acesso object directly; its fields are null for any element the
        /// reply left out.
        /// </summary>
        public Acesso Result {
            get { this.RaiseExceptionIfNecessary(); return ((Acesso)(this.results[0])); }
        }
    }

    public delegate void getListaResumoAcessoCompletedEventHandler(object sender, getListaResumoAcessoCompletedEventArgs e);

    public partial class getListaResumoAcessoCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal getListaResumoAcessoCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        /// <summary>
        /// Cast to ResumoAcesso[]; an array in the reply becomes one element for each entry.
        /// </summary>
        public ResumoAcesso[] Result {
            get { this.RaiseExceptionIfNecessary(); return ((ResumoAcesso[])(this.results[0])); }
        }
    }

    public delegate void getLoginsCadN1CompletedEventHandler(object sender, getLoginsCadN1CompletedEventArgs e);

    public partial class getLoginsCadN1CompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal getLoginsCadN1CompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        /// <summary>
        /// Cast to string[]; a reply with no entries gives whatever array or null the proxy put at
        /// index 0.
        /// </summary>
        public string[] Result {
            get { this.RaiseExceptionIfNecessary(); return ((string[])(this.results[0])); }
        }
    }
}
