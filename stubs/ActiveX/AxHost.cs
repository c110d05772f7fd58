// Stand-in for System.Windows.Forms.AxHost, the host of ActiveX controls, whose Mono version throws
// NotSupportedException when its handle is created. When the handle is created it makes the control
// object from the managed class whose Guid is the wrapper's CLSID, then runs the wrapper's
// AttachInterfaces and CreateSink. Only the members the wrappers call.
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;

namespace ActiveX
{
	public class AxHost : Control, ISupportInitialize
	{
		private readonly Guid clsid;
		private object ocx;

		protected AxHost(string clsid)
		{
			this.clsid = new Guid(clsid);
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public ContainerControl ContainingControl { get; set; }

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public System.Windows.Forms.AxHost.State OcxState { get; set; }

		public void BeginInit() { }

		public void EndInit() { }

		public object GetOcx()
		{
			return ocx;
		}

		protected virtual void AttachInterfaces() { }

		protected virtual void CreateSink() { }

		protected virtual void DetachSink() { }

		protected override void OnHandleCreated(EventArgs e)
		{
			if (ocx == null)
			{
				ocx = Activator.CreateInstance(ControlClass());
				AttachInterfaces();
				CreateSink();
			}
			base.OnHandleCreated(e);
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && ocx != null)
			{
				DetachSink();
			}
			base.Dispose(disposing);
		}

		// The control's class among the loaded assemblies: a class (not a COM import) with the CLSID
		// as its Guid.
		private Type ControlClass()
		{
			foreach (var assembly in AppDomain.CurrentDomain.GetAssemblies())
			{
				foreach (var type in assembly.GetTypes())
				{
					if (type.IsClass && !type.IsImport && type.IsDefined(typeof(GuidAttribute), false) && type.GUID == clsid)
					{
						return type;
					}
				}
			}
			throw new COMException("Class not registered: {" + clsid + "}", unchecked((int)0x80040154));
		}

		[AttributeUsage(AttributeTargets.Class)]
		public sealed class ClsidAttribute : Attribute
		{
			public ClsidAttribute(string clsid)
			{
				Value = clsid;
			}

			public string Value { get; }
		}

		public enum ActiveXInvokeKind
		{
			MethodInvoke,
			PropertyGet,
			PropertySet
		}

		public class InvalidActiveXStateException : Exception
		{
			public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
				: base(kind + " of " + name + " before the ActiveX control is created")
			{
			}
		}

		// Connects the sink to the source's connection point for the event interface; a source that
		// is no connection point container throws InvalidCastException.
		public class ConnectionPointCookie
		{
			private readonly IConnectionPoint point;
			private readonly int cookie;

			public ConnectionPointCookie(object source, object sink, Type eventInterface)
			{
				Guid iid = eventInterface.GUID;
				((IConnectionPointContainer)source).FindConnectionPoint(ref iid, out point);
				point.Advise(sink, out cookie);
			}

			public void Disconnect()
			{
				point.Unadvise(cookie);
			}
		}
	}
}
