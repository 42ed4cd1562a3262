using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.IO;

using PdfSharp.Pdf;
using PdfSharp.Pdf.IO;

namespace CynoLor
{
	/// <summary>
	/// ActiveX User Control que une arquivos PDF.
	/// </summary>
    [Guid("479B061D-66D3-4CB3-A52F-9E08D235C554"), ComSourceInterfaces(typeof(IPdfUtilsEvents)), ClassInterface(ClassInterfaceType.None)]
    public class PdfUtils : System.Windows.Forms.UserControl, IPdfUtils
	{
		#region COM Registration Functions
        public const string ClassId = "479B061D-66D3-4CB3-A52F-9E08D235C554";
        public const string InterfaceId = "00ACF378-9E04-4AF6-AE97-5850EE3DA576";
        public const string EventsId = "D0E216F3-61FD-4F1F-8286-B6FCD8CE69E4";
		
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

		#region Nested type: ClickEventHandler
		public delegate void ClickEventHandler();

		[method: ComVisible(false)]
		public new event ClickEventHandler Click;

		private void PdfUtils_Click(object sender, System.EventArgs e)
		{
			if(Click!=null) Click();
		}

		#endregion

		#region Nested type: DblClickEventHandler
		public delegate void DblClickEventHandler();

		[method: ComVisible(false)]
		public event DblClickEventHandler DblClick;

		private void PdfUtils_DblClick(object sender, System.EventArgs e)
		{
			if(DblClick!=null) DblClick();
		}

		#endregion

		public new bool Visible
		{
			get{return base.Visible;}
			set{base.Visible = value;}
		}

        public delegate void UniaoConcluidaEventHandler();
        public event UniaoConcluidaEventHandler UniaoConcluida;

        public delegate void ErroUniaoEventHandler(string erro);
        public event ErroUniaoEventHandler ErroUniao;

        public new bool Enabled
		{
			get{return base.Enabled;}
			set{base.Enabled = value;}
		}

		public int ForegroundColor
		{
			get{return ActiveXControlHelpers.GetOleColorFromColor(ForeColor);}
			set{ForeColor = ActiveXControlHelpers.GetColorFromOleColor(value);}
		}

        public int BackgroundColor
        {
            get { return ActiveXControlHelpers.GetOleColorFromColor(BackColor); }
            set { BackColor = ActiveXControlHelpers.GetColorFromOleColor(value); }
        }

		[EditorBrowsable(EditorBrowsableState.Never), ComVisible(false)]
		public override Image BackgroundImage
		{
			get{return null;}
			set
			{
				if(value!=null)
				{
					MessageBox.Show("Setting the background image of an Interop UserControl is not supported, please use a PictureBox instead.","Information");
				}
				base.BackgroundImage = null;
			}
		}

		private void PdfUtils_LostFocus(object sender, EventArgs e)
		{
			ActiveXControlHelpers.HandleFocus(this);
		}

		public PdfUtils()
		{
			InitializeComponent();
			
			// Create Raising Event Methods for the Event Interface
			this.DoubleClick+=new EventHandler(PdfUtils_DblClick);
			base.Click+=new EventHandler(PdfUtils_Click);
			this.LostFocus+=new EventHandler(PdfUtils_LostFocus);
			this.ControlAdded+=new ControlEventHandler(PdfUtils_ControlAdded);

			// call method that performs last pass control initialization before it is shown.
			// Recommended to be 'virtual' and to be called at the end of every constructor.
			this.OnCreateControl();
		}

		[System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.LinkDemand, Flags=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)]
		protected override void WndProc( ref System.Windows.Forms.Message m )
		{
			// QI seems to work like this - the first message to hit the control is WM_SETFOCUS which determines
			// whether the control supports ActiveX controls or not (I imagine it sends messages back to the 
			// container (IOleInPlaceActiveObject::TranslateAccelerator(), etc). This then checks for support
			// for the focus events - if support exists then focus events cannot be sent through standard
			// WM_SETFOCUS, WM_KILLFOCUS, WM_MOUSEACTIVATE, etc.
			
			// there may be a better way of hooking this message
			if(m.Msg==0x0007)
			{
				// some hosts may never send this message, but enter/leave is raised on MouseActivate message anyway so we will be fine
				OnEnter(System.EventArgs.Empty);
			}
			// only activate enter/leave focus handling from mouse activation
			// if this control did not have focus and we are not designing
			else if(m.Msg==0x0210 && 
				(m.WParam.ToInt32()==0x0201 || m.WParam.ToInt32()==0x0204))
			{
				if(!ContainsFocus)
				{
					OnEnter(System.EventArgs.Empty);
				}
			}
			else if (m.Msg == 0x0002 /*WM_DESTROY*/)
			{
				if ( !IsDisposed && !Disposing ) 
				{
					// currently this ensures correct behaviour, although not clean.
					Dispose();
				}
			}

			base.WndProc(ref m);
		}

		void PdfUtils_ControlAdded(object sender, ControlEventArgs e)
		{
			// handlers are wired up using weak references to ensure that
			// the control handle is recreated at Layout
			ActiveXControlHelpers.WireUpHandlers(e.Control, ValidationHandler);
		}

		// handler for validation of contained controls
		internal void ValidationHandler(object sender, EventArgs e)
		{
			// ignore unless called from contained controls
			if(ContainsFocus) return;
			OnLeave(e);
			if(CausesValidation)
			{
				System.ComponentModel.CancelEventArgs ce = new System.ComponentModel.CancelEventArgs();
				OnValidating(ce);
				if(ce.Cancel && ActiveControl != null)
					ActiveControl.Focus();
				else
					OnValidated(e);
			}		
		}

        public void Une(string arq_1, string arq_2, string arq_resultado)
        {
            try
            {
                string source = arq_1;
                string source2 = arq_2;
                string destination = arq_resultado;

                if (!File.Exists(source))
                {
                    if (ErroUniao != null) ErroUniao("Erro: PDF 1 não encontrado: " + source);
                    return;
                }

                if (!File.Exists(source2))
                {
                    if (ErroUniao != null) ErroUniao("Erro: PDF 2 não encontrado: " + source2);
                    return;
                }

                using (PdfDocument oPdf1 = PdfReader.Open(source, PdfDocumentOpenMode.Import))
                {
                    using (PdfDocument oPdf2 = PdfReader.Open(source2, PdfDocumentOpenMode.Import))
                    {
                        using (PdfDocument oPdfResult = new PdfDocument())
                        {
                            CopyPages(oPdf1, oPdfResult);
                            CopyPages(oPdf2, oPdfResult);

                            oPdfResult.Save(destination);
                        }
                    }
                }

                if (UniaoConcluida != null) UniaoConcluida();
            }
            catch (Exception err)
            {
                if (ErroUniao != null) ErroUniao(err.Message);
            }
        }

        void CopyPages(PdfDocument from, PdfDocument to)
        {
            for (int i = 0; i < from.PageCount; i++)
            {
                to.AddPage(from.Pages[i]);
            }
        }

		#region Component Designer generated code

		private System.ComponentModel.IContainer components = null;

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
			this.SuspendLayout();
			// 
			// PdfUtils
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.SystemColors.ButtonFace;
			this.Name = "PdfUtils";
			this.Size = new System.Drawing.Size(67, 43);
			this.ResumeLayout(false);
		}

		#endregion
	}
}
