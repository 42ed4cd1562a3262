/*
 * Hosts a small COM-visible WinForms control that periodically asks a SOAP service for the license
 * data of the serial in EmpSerieEmp and reports the outcome through four events. IniciarOperacao
 * fires the first check at once and then arms timer1, and each tick issues getFullLicAsync.
 * S_getFullLicCompleted decodes the returned expiry date, saves the still-encoded form under HKCU,
 * compares it with today and shows any vendor message. When a check fails with
 * TargetInvocationException, leDataRegistro reads that saved date as a fallback. The cad_ events
 * are invoked without a null check, so the host needs a subscriber on each one the check path can
 * reach.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.Drawing.Drawing2D;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace CynoLor
{
    /// <summary>
    /// Description of Licenca.
    /// </summary>
    [Guid("80D39A0A-C3B8-4E3F-998D-7C7FE2F715D7"), ComSourceInterfaces(typeof(ILicencaEvents)), ClassInterface(ClassInterfaceType.None)]
    public class Licenca : System.Windows.Forms.UserControl, ILicenca
    {
        #region COM Registration Functions

        /// <summary>
        /// ClassId repeats the Guid on the class attribute; the three ids name the class, its
        /// interface and its events interface to COM.
        /// </summary>
        public const string ClassId = "80D39A0A-C3B8-4E3F-998D-7C7FE2F715D7";
        public const string InterfaceId = "5D1890FA-E87C-45D1-AFD0-98AEF6BAE25E";
        public const string EventsId = "693AD451-753B-4778-BC8C-EE27491CD1D5";

        /// <summary>
        /// Runs during COM registration of the assembly because of ComRegisterFunction; Unregister
        /// below is its counterpart.
        /// </summary>
        [ComRegisterFunction(), EditorBrowsable(EditorBrowsableState.Never)]
        static void Register(Type t)
        {
            ComRegistration.RegisterControl(t);
        }

        [ComUnregisterFunction(), EditorBrowsable(EditorBrowsableState.Never)]
        static void Unregister(Type t)
        {
            ComRegistration.UnregisterControl(t);
        }
        #endregion

        #region Nested type: NovaMensagemEventHandler

        public delegate void NovaMensagemEventHandler();

        /// <summary>
        /// The attribute hides the event's add/remove methods from COM; COM clients receive the
        /// event through the ILicencaEvents source interface instead.
        /// </summary>
        [method: ComVisible(false)]
        public event NovaMensagemEventHandler cad_NovaMensagem;
        #endregion

        #region Nested type: LicencaExpiradaEventHandler

        public delegate void LicencaExpiradaEventHandler();

        [method: ComVisible(false)]
        public event LicencaExpiradaEventHandler cad_LicencaExpirada;
        #endregion

        /// <summary>
        /// The text is the full exception ToString from a tick, the exception Message from a
        /// completion, or a "Falha ao gravar registro" message from a registry write.
        /// </summary>
        public delegate void ErroLicencaEventHandler(string erro);

        [method: ComVisible(false)]
        public event ErroLicencaEventHandler cad_ErroLicenca;

        public delegate void DepoisCargaEventHandler();

        [method: ComVisible(false)]
        public event DepoisCargaEventHandler cad_DepoisCarga;

        /**
         * 
         * Propriedades
         * 
         */

        private string __empSerieEmp;

        /// <summary>
        /// timer1_Tick sends this serial as Base64 of its bytes in the system default code page; if
        /// it is null, GetBytes throws and the tick reports it through cad_ErroLicenca.
        /// </summary>
        public string EmpSerieEmp
        {
            get { return __empSerieEmp; }
            set { __empSerieEmp = value; }
        }

        private CynoLor.br.com.garridex.cadn1.Acesso localAcesso;

        /// <summary>
        /// Replaced by every completed check, so it holds the latest service answer.
        /// </summary>
        public CynoLor.br.com.garridex.cadn1.Acesso LocalAcesso
        {
            get { return localAcesso; }
            set { localAcesso = value; }
        }

        private CynoLor.br.com.garridex.cadn1.cadLicServices servico = new CynoLor.br.com.garridex.cadn1.cadLicServices();
        /// <summary>
        /// This default is only stored: servico keeps the URL from its own constructor until
        /// EndPointWS is assigned.
        /// </summary>
        private string endPointWS = "http://licencas.example/cadLicServices.asmx";

        public string EndPointWS
        {
            get { return endPointWS; }
            set
            {
                endPointWS = value;
                // The proxy is updated at once, so the next tick already calls the new address.
                servico.Url = endPointWS;
            }
        }

        private void Licenca_LostFocus(object sender, EventArgs e)
        {
            ActiveXControlHelpers.HandleFocus(this);
        }


        /// <summary>
        /// The minimum 63x41 matches the designer size and shows only the icons; the maximum
        /// 406x214 also fits txtMensagem, which spans 28..396 by 44..202.
        /// </summary>
        private int minWidth = 63;
        private int minHeigth = 41;
        private int maxWidth = 406;
        private int maxHeigth = 214;
        

        public Licenca()
        {
            InitializeComponent();

            this.LostFocus += new EventHandler(Licenca_LostFocus);
            // The designer children were added inside InitializeComponent before this line, so
            // only controls added later reach Licenca_ControlAdded.
            this.ControlAdded += new ControlEventHandler(Licenca_ControlAdded);

            // call method that performs last pass control initialization before it is shown.
            // Recommended to be 'virtual' and to be called at the end of every constructor.
            this.OnCreateControl();
        }

        [System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.LinkDemand, Flags = System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)]
        protected override void WndProc(ref System.Windows.Forms.Message m)
        {
            // QI seems to work like this - the first message to hit the control is WM_SETFOCUS which determines
            // whether the control supports ActiveX controls or not (I imagine it sends messages back to the
            // container (IOleInPlaceActiveObject::TranslateAccelerator(), etc). This then checks for support
            // for the focus events - if support exists then focus events cannot be sent through standard
            // WM_SETFOCUS, WM_KILLFOCUS, WM_MOUSEACTIVATE, etc.

            // there may be a better way of hooking this message
            if (m.Msg == 7)
            {
                // some hosts may never send this message, but enter/leave is raised on MouseActivate message anyway so we will be fine
                OnEnter(EventArgs.Empty);
            }
            // only activate enter/leave focus handling from mouse activation
            // if this control did not have focus and we are not designing
            else if (m.Msg == 0x210 &&
                (m.WParam.ToInt32() == 0x201 || m.WParam.ToInt32() == 0x204))
            {
                // 0x210 is WM_PARENTNOTIFY and 0x201/0x204 are left/right button down, so a click
                // on a child raises Enter only when focus is outside this control.
                if (!ContainsFocus)
                {
                    OnEnter(EventArgs.Empty);

                }
            }
            else if (m.Msg == 0x0002 /*WM_DESTROY*/)
            {
                if (!IsDisposed && !Disposing)
                {
                    // currently this ensures correct behaviour, although not clean.
                    Dispose();
                }
            }

            // Every message, WM_DESTROY included, still gets the default handling.
            base.WndProc(ref m);
        }

        private void Licenca_ControlAdded(object sender, ControlEventArgs e)
        {
            // handlers are wired up using weak references to ensure that
            // the control handle is recreated at Layout
            ActiveXControlHelpers.WireUpHandlers(e.Control, ValidationHandler);
        }

        // handler for validation of contained controls
        internal void ValidationHandler(object sender, EventArgs e)
        {
            // ignore unless called from contained controls
            if (ContainsFocus) return;
            // Leave is raised before validation so the host sees focus exit first.
            OnLeave(e);
            if (CausesValidation)
            {
                System.ComponentModel.CancelEventArgs ce = new System.ComponentModel.CancelEventArgs();
                OnValidating(ce);
                // A cancelled Validating pulls focus back to the active child; otherwise Validated
                // follows.
                if (ce.Cancel && ActiveControl != null)
                    ActiveControl.Focus();
                else
                    OnValidated(e);
            }
        }

        ~Licenca()
        {
            // Stops the timer at finalization as well as via PararTimer.
            timer1.Stop();
        }

        public void IniciarOperacao(int intervaloTimerEmSegundos)
        {
            pb_mensagem.Visible = false;

            // Issues a request immediately instead of waiting a full interval; the tick restarts
            // the timer, so Interval is set afterwards.
            timer1_Tick(null, null);
            // For example 60 gives 60000 ms; values below 1 or above about 2147483 seconds give an
            // interval under 1, which the timer rejects.
            timer1.Interval = 1000 * intervaloTimerEmSegundos;

            timer1.Enabled = true;
            timer1.Start();

            // Starts collapsed; pb_mensagem_Click toggles the size.
            this.Width = minWidth;
            this.Height = minHeigth;
        }

        //Metodos
        public string[] LoginsCadN1(string token)
        {
            // Synchronous call, so the UI thread waits for the service reply.
            return servico.getLoginsCadN1(token);
        }

        public void PararTimer()
        {
            timer1.Stop();
        }

        public void MudarIntervaloTimer(int segundos)
        {
            // Start also runs after PararTimer, so changing the interval resumes checking.
            timer1.Stop();
            timer1.Interval = segundos * 1000;
            timer1.Start();
        }


        /// <summary>
        /// The timer is stopped so no tick overlaps the request setup; since the call is
        /// asynchronous, the restart below happens once the request is issued, not after its reply.
        /// </summary>
        private void timer1_Tick(object sender, System.EventArgs e)
        {
            pb_network.Visible = true;
            timer1.Stop();

            try
            {
                // Removing before adding keeps exactly one subscription however many ticks run.
                servico.getFullLicCompleted -= S_getFullLicCompleted;
                servico.getFullLicCompleted += S_getFullLicCompleted;

                servico.getFullLicAsync(Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(EmpSerieEmp)));
            }
            catch (System.Reflection.TargetInvocationException)
            {
                DateTime dtExpira = leDataRegistro();
                pb_network.Visible = false;

                if (dtExpira < DateTime.Today)
                {
                    System.Media.SystemSounds.Exclamation.Play();
                    // Returns without restarting the timer, so checks stop once the saved date has
                    // passed.
                    cad_LicencaExpirada();
                    return;
                }
            }
            catch (Exception z)
            {
                cad_ErroLicenca(z.ToString());
            }

            // Reached after success, after a reported error, and after a fallback whose saved date
            // is still valid.
            timer1.Start();
        }

        /// <summary>
        /// If reading e.Result throws TargetInvocationException, the first catch falls back to the
        /// registry date; any other exception is reported.
        /// </summary>
        private void S_getFullLicCompleted(Object sender, CynoLor.br.com.garridex.cadn1.getFullLicCompletedEventArgs e)
        {
            try
            {                
                localAcesso = e.Result;

                pb_network.Visible = false;

                // The Base64 text is decoded as ASCII; invalid Base64 throws here, before anything
                // is written to the registry.
                String sDtEncodedBase64Assinada = System.Text.ASCIIEncoding.ASCII.GetString(Convert.FromBase64String(e.Result.Data_expira));

                // The encoded string is saved before it is parsed; on a failed write the error is
                // already reported and no further events fire.
                if (!gravaDataRegistro(e.Result.Data_expira))
                    return;

                // Parsed with the current culture's date rules.
                DateTime dtDataExpiraAssinada = Convert.ToDateTime(sDtEncodedBase64Assinada);

                // A date equal to today still counts as valid; the expired event does not stop the
                // message and DepoisCarga steps below.
                if (dtDataExpiraAssinada < DateTime.Today)
                {
                    System.Media.SystemSounds.Exclamation.Play();
                    cad_LicencaExpirada();
                }

                if (!String.IsNullOrEmpty(e.Result.Mensagem))
                {
                    // The sound plays only when the icon goes from hidden to shown, such as on the
                    // first message after IniciarOperacao.
                    if (!pb_mensagem.Visible) //se não estiver visível é a primeira vez
                        System.Media.SystemSounds.Asterisk.Play();

                    pb_mensagem.Visible = true;

                    // localAcesso is the same object as e.Result, set at the top.
                    txtMensagem.Text = localAcesso.Mensagem;

                    cad_NovaMensagem();
                }
                else
                {
                    pb_mensagem.Visible = false;
                }

                pb_network.Visible = false;

                // Raised only when the whole success path completes.
                cad_DepoisCarga();
            }
            catch (System.Reflection.TargetInvocationException)
            {
                DateTime dtExpira = leDataRegistro();
                pb_network.Visible = false;

                if (dtExpira < DateTime.Today)
                {
                    System.Media.SystemSounds.Exclamation.Play();
                    cad_LicencaExpirada();
                    return;
                }
            }
            catch (Exception ex)
            {
                pb_network.Visible = false;
                cad_ErroLicenca(ex.Message);
            }
        }

        private void pb_mensagem_Click(object sender, EventArgs e)
        {
            // Only the width is checked; any width other than minWidth collapses the control.
            if (this.Width == minWidth)
            {
                this.Width = maxWidth;
                this.Height = maxHeigth;
            }
            else
            {
                this.Width = minWidth;
                this.Height = minHeigth;
            }
        }

        /// <summary>
        /// Creates HKCU\Software\GarriDex\PB\Licensing one level at a time and stores the
        /// still-encoded date; returns false after reporting when any step fails.
        /// </summary>
        private bool gravaDataRegistro(string sDtEncodedBase64)
        {
            try
            {
                Microsoft.Win32.RegistryKey subDirEmpresa = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", true);
                subDirEmpresa.CreateSubKey("GarriDex");
                subDirEmpresa = subDirEmpresa.OpenSubKey("GarriDex", true);
                subDirEmpresa.CreateSubKey("PB");
                subDirEmpresa = subDirEmpresa.OpenSubKey("PB", true);
                subDirEmpresa.CreateSubKey("Licensing");
                subDirEmpresa = subDirEmpresa.OpenSubKey("Licensing", true);

                subDirEmpresa.SetValue("data_expira", sDtEncodedBase64);

                return true;
            }
            catch (Exception ex)
            {
                cad_ErroLicenca("Falha ao gravar registro: " + ex.Message);
                return false;
            }
        }

        /// <summary>
        /// Opens the same key path, creating it if absent, then decodes the stored value the same
        /// way the completion handler does.
        /// </summary>
        private DateTime leDataRegistro()
        {
            try
            {
                Microsoft.Win32.RegistryKey subDirEmpresa = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", true);
                subDirEmpresa.CreateSubKey("GarriDex");
                subDirEmpresa = subDirEmpresa.OpenSubKey("GarriDex", true);
                subDirEmpresa.CreateSubKey("PB");
                subDirEmpresa = subDirEmpresa.OpenSubKey("PB", true);
                subDirEmpresa.CreateSubKey("Licensing");
                subDirEmpresa = subDirEmpresa.OpenSubKey("Licensing", true);

                string data_expira = subDirEmpresa.GetValue("data_expira") as string;

                String sDtEncodedBase64 = System.Text.ASCIIEncoding.ASCII.GetString(Convert.FromBase64String(data_expira));
                DateTime dtDataExpiraAssinada = Convert.ToDateTime(sDtEncodedBase64);

                return dtDataExpiraAssinada;
            }
            catch
            {
                // A missing or unreadable value gives DateTime.MaxValue, which is never before
                // today, so the callers treat it as not expired.
                return DateTime.MaxValue;
            }
        }

        #region Component Designer generated code

        private System.Windows.Forms.PictureBox pb_network;
        private System.Windows.Forms.PictureBox pb_mensagem;
        /// <summary>
        /// Created with components, so Dispose releases it together with toolTip1.
        /// </summary>
        private System.Windows.Forms.Timer timer1;
        private System.Windows.Forms.TextBox txtMensagem;
        private System.Windows.Forms.ToolTip toolTip1;

        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Releases the timer and tooltip through components before the base control.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Licenca));
            this.pb_network = new System.Windows.Forms.PictureBox();
            this.pb_mensagem = new System.Windows.Forms.PictureBox();
            this.timer1 = new System.Windows.Forms.Timer(this.components);
            this.txtMensagem = new System.Windows.Forms.TextBox();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.pb_network)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pb_mensagem)).BeginInit();
            this.SuspendLayout();
            // 
            // pb_network
            // 
            this.pb_network.Image = ((System.Drawing.Image)(resources.GetObject("pb_network.Image")));
            this.pb_network.Location = new System.Drawing.Point(40, 3);
            this.pb_network.Name = "pb_network";
            this.pb_network.Size = new System.Drawing.Size(17, 17);
            this.pb_network.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pb_network.TabIndex = 4;
            this.pb_network.TabStop = false;
            this.pb_network.Visible = false;
            // 
            // pb_mensagem
            // 
            this.pb_mensagem.Cursor = System.Windows.Forms.Cursors.Hand;
            this.pb_mensagem.Image = ((System.Drawing.Image)(resources.GetObject("pb_mensagem.Image")));
            this.pb_mensagem.Location = new System.Drawing.Point(3, 3);
            this.pb_mensagem.Name = "pb_mensagem";
            this.pb_mensagem.Size = new System.Drawing.Size(35, 35);
            this.pb_mensagem.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pb_mensagem.TabIndex = 3;
            this.pb_mensagem.TabStop = false;
            this.toolTip1.SetToolTip(this.pb_mensagem, "Nova mensagem do fornecedor. Clique aqui para visualizar/ocultar.");
            this.pb_mensagem.Click += new System.EventHandler(this.pb_mensagem_Click);
            // 
            // timer1
            // 
            this.timer1.Tick += new System.EventHandler(this.timer1_Tick);
            // 
            // txtMensagem
            // 
            this.txtMensagem.AcceptsReturn = true;
            this.txtMensagem.AcceptsTab = true;
            this.txtMensagem.Location = new System.Drawing.Point(28, 44);
            this.txtMensagem.Multiline = true;
            this.txtMensagem.Name = "txtMensagem";
            this.txtMensagem.ReadOnly = true;
            this.txtMensagem.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.txtMensagem.Size = new System.Drawing.Size(368, 158);
            this.txtMensagem.TabIndex = 5;
            // 
            // Licenca
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.ButtonFace;
            this.Controls.Add(this.txtMensagem);
            this.Controls.Add(this.pb_network);
            this.Controls.Add(this.pb_mensagem);
            this.Name = "Licenca";
            this.Size = new System.Drawing.Size(63, 41);
            ((System.ComponentModel.ISupportInitialize)(this.pb_network)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pb_mensagem)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

    }
}
