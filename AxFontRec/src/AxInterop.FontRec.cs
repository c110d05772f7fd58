/*
 * Hosts a COM ActiveX control, identified by its class ID, as a Windows Forms control through
 * AxHost. AttachInterfaces stores the hosted object as a _FontCounter in ocx. The AllFonts
 * property and UserControl_Initialize pass straight through to ocx, and throw
 * InvalidActiveXStateException while ocx is still null. CreateSink links an event multicaster to
 * the control's __FontCounter event interface, and DetachSink breaks that link again.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using AxHost = System.Windows.Forms.AxHost;

namespace AxFontRec
{
	
	[DesignTimeVisible(true), AxHost.ClsidAttribute("{c9bb5eba-a697-4c4d-a736-92c680524271}")]
	public class AxFontCounter : AxHost
	{
        private FontRec._FontCounter ocx;
        private AxFontCounterEventMulticaster eventMulticaster;
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// The base constructor takes the same class ID as the attribute, written without braces,
        /// so AxHost creates that control.
        /// </summary>
        public AxFontCounter()
            : base("c9bb5eba-a697-4c4d-a736-92c680524271")
        {
        }

        /// <summary>
        /// Hidden serialization keeps the value out of designer-generated code, since reading it
        /// needs a live control.
        /// </summary>
        [DispId(1073938432), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string AllFonts
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AllFonts", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AllFonts;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AllFonts", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AllFonts = value;
            }
        }

        public virtual void UserControl_Initialize()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("UserControl_Initialize", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.UserControl_Initialize();
        }
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxFontCounterEventMulticaster(this);
                // The cookie subscribes the multicaster to the control's __FontCounter connection
                // point, which carries its events.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(FontRec.__FontCounter));
            }
            catch (Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                // If CreateSink failed, cookie is null, and the exception raised here is caught.
                this.cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        protected override void AttachInterfaces()
        {
            try
            {
                // If the cast throws, the exception is caught and ocx stays null, so every member
                // then throws InvalidActiveXStateException.
                this.ocx = (FontRec._FontCounter)this.GetOcx();
            }
            catch (Exception)
            {
            }
        }
	}
}
