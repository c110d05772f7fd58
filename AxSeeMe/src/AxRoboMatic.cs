using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;
#if ACTIVEX_STANDIN
using AxHost = ActiveX.AxHost;
#else
using AxHost = System.Windows.Forms.AxHost;
#endif

namespace AxSeeMe
{
	[DesignTimeVisible(true)]
	[AxHost.Clsid("{025e57da-43ea-4bb1-97c6-206eb6e4f668}")]
	public class AxRoboMatic : AxHost
	{
		private SeeMe._RoboMatic ocx;
		private AxRoboMaticEventMulticaster eventMulticaster;
		private AxHost.ConnectionPointCookie cookie;

		/// <summary>
		/// The string must match the Clsid attribute, since the base class creates the COM control
		/// from it.
		/// </summary>
		public AxRoboMatic() : base("025e57da-43ea-4bb1-97c6-206eb6e4f668")
		{
		}
		
		[DispId(1073938432)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual System.String RoboName
		{
			get
			{
				// ocx is null until AttachInterfaces runs, so use after the control is created.
				if(ocx == null) 
				{
					throw new AxHost.InvalidActiveXStateException("RoboName", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.RoboName;
			}
			set
			{
				if(ocx == null) 
				{
					throw new AxHost.InvalidActiveXStateException("RoboName", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.RoboName = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1073938433)]
		public virtual System.String ConvertTTS
		{
			get
			{
				if(ocx == null) 
				{
					throw new AxHost.InvalidActiveXStateException("ConvertTTS", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ConvertTTS;
			}
			set
			{
				if(ocx == null) 
				{
					throw new AxHost.InvalidActiveXStateException("ConvertTTS", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ConvertTTS = value;
			}
		}
		
		public virtual void loadRobo()
		{
			if(ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("loadRobo", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.loadRobo();
		}

		public virtual void SpeakRobo()
		{
			if(ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("SpeakRobo", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SpeakRobo();
		}

		/// <summary>
		/// The multicaster turns the control's __RoboMatic event calls into .NET events; any
		/// failure is swallowed, so events silently never fire.
		/// </summary>
		protected override void CreateSink() 
		{
			try 
			{
				eventMulticaster = new AxRoboMaticEventMulticaster(this);
				cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(SeeMe.__RoboMatic));
			} 
			catch(Exception) 
			{
			}
		}
		/// <summary>
		/// Disconnects the connection point from CreateSink; a null cookie after a failed sink
		/// throws here and is swallowed.
		/// </summary>
		protected override void DetachSink() 
		{
			try 
			{
				cookie.Disconnect();
			} 
			catch(Exception) 
			{
			}
		}
		/// <summary>
		/// Runs when the control is created; GetOcx must succeed here, or ocx stays null and every
		/// member throws InvalidActiveXStateException.
		/// </summary>
		protected override void AttachInterfaces() 
		{
			try 
			{
				ocx = (SeeMe._RoboMatic)GetOcx();
			} 
			catch(Exception) 
			{
			}
		}
		
	}
}
