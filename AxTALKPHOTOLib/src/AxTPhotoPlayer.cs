/*
 * Wraps a COM ActiveX control as a Windows Forms control by deriving from AxHost, identified by
 * the CLSID passed to the base constructor. Once AxHost has created the COM object,
 * AttachInterfaces casts it to ITPhotoPlayer and stores it in ocx. CreateSink then connects an
 * event multicaster to the control's _ITPhotoPlayerEvents connection point, and DetachSink breaks
 * that connection again. Properties and methods forward to ocx; apart from four ambient
 * properties, each one throws InvalidActiveXStateException while ocx is still null. The internal
 * RaiseOn methods invoke the delegates that the public event accessors build up, and the
 * multicaster is given a reference to this wrapper so it can reach them.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace AxTALKPHOTOLib
{


	/// <summary>
	/// The Clsid attribute must name the same COM class as the string passed to the base
	/// constructor. DefaultEvent makes the designer wire EofEvent when the control is
	/// double-clicked.
	/// </summary>
	[AxHost.Clsid("{1cc506a7-1b8d-11d4-bdd5-0060977007e0}")]
	[DesignTimeVisible(true)]
	[DefaultEvent("EofEvent")]
	public class AxTPhotoPlayer : AxHost
	{
		/// <summary>
		/// Stays null until AttachInterfaces succeeds. Every forwarding member tests it, so a
		/// failed cast there makes all later calls throw instead of reaching the control.
		/// </summary>
		private TALKPHOTOLib.ITPhotoPlayer ocx;
		/// <summary>
		/// The sink object handed to the connection point; it is kept in a field next to the cookie
		/// that refers to it.
		/// </summary>
		private AxTPhotoPlayerEventMulticaster eventMulticaster;
		/// <summary>
		/// Holds the advise connection made by CreateSink and is used by DetachSink to break it. It
		/// stays null if CreateSink failed before the cookie was built.
		/// </summary>
		private ConnectionPointCookie cookie;
		/// <summary>
		/// Each private delegate field backs one public event below and stays null while that event
		/// has no subscribers; the RaiseOn methods test it for null before invoking.
		/// </summary>
		private EventHandler AxMouseLeaveEvent;
		private EventHandler AxMouseEnterEvent;
		private _ITPhotoPlayerEvents_WordPositionEventHandler WordPositionEvent;
		private _ITPhotoPlayerEvents_MouseUpEventHandler MouseUpEventEvent;
		private _ITPhotoPlayerEvents_MouseMoveEventHandler MouseMoveEventEvent;
		private _ITPhotoPlayerEvents_MouseDownEventHandler MouseDownEventEvent;
		private _ITPhotoPlayerEvents_KeyUpEventHandler KeyUpEventEvent;
		private _ITPhotoPlayerEvents_KeyPressEventHandler KeyPressEventEvent;
		private _ITPhotoPlayerEvents_KeyDownEventHandler KeyDownEventEvent;
		private _ITPhotoPlayerEvents_DblClickEventHandler DblClickEvent;
		private EventHandler AxClickEventEvent;
		private _ITPhotoPlayerEvents_StartPlayEventHandler StartPlayEvent;
		private _ITPhotoPlayerEvents_TpsChangeEventHandler TpsChangeEvent;
		private _ITPhotoPlayerEvents_TjmChangeEventHandler TjmChangeEvent;
		private EventHandler TextChangeEvent;
		private _ITPhotoPlayerEvents_PauseEventHandler PauseEventEvent;
		private _ITPhotoPlayerEvents_StopEventHandler StopEventEvent;
		private EventHandler EofEventEvent;
		/// <summary>
		/// AxHost keeps this CLSID and creates the COM object from it later in the control's life,
		/// not in this constructor, so ocx is still null when the constructor returns.
		/// </summary>
		public AxTPhotoPlayer() : base("1cc506a7-1b8d-11d4-bdd5-0060977007e0")
		{
		}
		/// <summary>
		/// -501 is the standard OLE dispatch id for BackColor. It is one of four properties (with
		/// Font, Enabled and Text) that fall back to the base Control value instead of throwing
		/// when the control is absent.
		/// </summary>
		[DispId(-501)]
		[ComAliasName("System.UInt32")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(true)]
		public override Color BackColor
		{
			// PropsValid is false while AxHost is still setting the control up. During that time,
			// or when ocx is null, the inherited value is returned so the designer and layout code
			// can still read a color.
			get
			{
				if (ocx != null && base.PropsValid())
				{
					// The control reports an OLE_COLOR (an unsigned 32-bit value, per the
					// ComAliasName above), which AxHost converts to a System.Drawing.Color.
					return GetColorFromOleColor(ocx.BackColor);
				}
				return base.BackColor;
			}
			set
			{
				// The base value is stored first so the setting is kept even when ocx is null. It
				// is then pushed to the control whenever one exists.
				base.BackColor = value;
				if (ocx != null)
				{
					ocx.BackColor = GetOleColorFromColor(value);
				}
			}
		}
		/// <summary>
		/// -504 is the standard BorderStyle dispatch id. Unlike BackColor, there is no base
		/// fallback, so both get and set throw until ocx is attached; the integer is passed through
		/// unchecked.
		/// </summary>
		[DispId(-504)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int BorderStyle
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("BorderStyle", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.BorderStyle;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("BorderStyle", ActiveXInvokeKind.PropertySet);
				}
				ocx.BorderStyle = value;
			}
		}
		/// <summary>
		/// -512 is the standard Font dispatch id. Fonts cross the COM boundary as stdole.IFontDisp
		/// and are converted with AxHost helpers in each direction.
		/// </summary>
		[ComAliasName("stdole.IFontDisp")]
		[DispId(-512)]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override Font Font
		{
			get
			{
				if (ocx != null && base.PropsValid())
				{
					// Converts the control's IFontDisp into a managed Font only after PropsValid;
					// before that the inherited Font is returned.
					return GetFontFromIFont(ocx.Font);
				}
				return base.Font;
			}
			set
			{
				base.Font = value;
				if (ocx != null)
				{
					// GetIFontFromFont returns object, so the result is cast to the interface type
					// the control's Font property expects.
					ocx.Font = (stdole.IFontDisp)GetIFontFromFont(value);
				}
			}
		}
		/// <summary>
		/// -514 is the standard Enabled dispatch id. It follows the same base-first, then-forward
		/// pattern as BackColor, so Control.Enabled and the control stay in step.
		/// </summary>
		[DispId(-514)]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override bool Enabled
		{
			get
			{
				if (ocx != null && base.PropsValid())
				{
					return ocx.Enabled;
				}
				return base.Enabled;
			}
			set
			{
				base.Enabled = value;
				if (ocx != null)
				{
					ocx.Enabled = value;
				}
			}
		}
		/// <summary>
		/// Control.TabStop is not virtual, so this declaration hides it. Code holding an
		/// AxTPhotoPlayer reference reaches the control, while code holding a plain Control
		/// reference reaches the base property, and the two are not synchronised.
		/// </summary>
		[DispId(-516)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(true)]
		public virtual bool TabStop
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TabStop", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TabStop;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TabStop", ActiveXInvokeKind.PropertySet);
				}
				ocx.TabStop = value;
			}
		}
		/// <summary>
		/// -517 is the standard Text dispatch id. The getter prefers the control's text once
		/// PropsValid is true; the setter updates base.Text before forwarding.
		/// </summary>
		[DispId(-517)]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override string Text
		{
			get
			{
				if (ocx != null && base.PropsValid())
				{
					return ocx.Text;
				}
				return base.Text;
			}
			set
			{
				base.Text = value;
				if (ocx != null)
				{
					ocx.Text = value;
				}
			}
		}
		/// <summary>
		/// -521 is the standard MousePointer dispatch id. The integer goes to the control
		/// unchanged, and it throws while ocx is null.
		/// </summary>
		[DispId(-521)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int MousePointer
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("MousePointer", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MousePointer;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("MousePointer", ActiveXInvokeKind.PropertySet);
				}
				ocx.MousePointer = value;
			}
		}
		/// <summary>
		/// -522 is the standard MouseIcon dispatch id. Images cross the COM boundary as
		/// stdole.IPictureDisp and are converted by the AxHost picture helpers on get and set.
		/// </summary>
		[DispId(-522)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[ComAliasName("stdole.IPictureDisp")]
		public virtual Image MouseIcon
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("MouseIcon", ActiveXInvokeKind.PropertyGet);
				}
				return GetPictureFromIPicture(ocx.MouseIcon);
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("MouseIcon", ActiveXInvokeKind.PropertySet);
				}
				ocx.MouseIcon = (stdole.IPictureDisp)GetIPictureFromPicture(value);
			}
		}
		/// <summary>
		/// From here on the DispIds are the control's own dispatch numbers, so each must match the
		/// member with that number in the control's interface. The value is forwarded without range
		/// checks.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1)]
		public virtual int TextStyle
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TextStyle", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TextStyle;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TextStyle", ActiveXInvokeKind.PropertySet);
				}
				ocx.TextStyle = value;
			}
		}
		/// <summary>
		/// Same throw-if-absent forwarding; the int is passed to the control unchanged.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(2)]
		public virtual int ControlStyle
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("ControlStyle", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ControlStyle;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("ControlStyle", ActiveXInvokeKind.PropertySet);
				}
				ocx.ControlStyle = value;
			}
		}
		/// <summary>
		/// Typed short because the control's interface declares it that way, so callers must cast
		/// int constants.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(3)]
		public virtual short OLEDropMode
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("OLEDropMode", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.OLEDropMode;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("OLEDropMode", ActiveXInvokeKind.PropertySet);
				}
				ocx.OLEDropMode = value;
			}
		}
		/// <summary>
		/// Plain string pass-through in both directions; the wrapper neither validates nor stores
		/// the name.
		/// </summary>
		[DispId(4)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string TjmName
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TjmName", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TjmName;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TjmName", ActiveXInvokeKind.PropertySet);
				}
				ocx.TjmName = value;
			}
		}
		/// <summary>
		/// Same pass-through as TjmName, for the control's TpsName property.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(5)]
		public virtual string TpsName
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TpsName", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TpsName;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TpsName", ActiveXInvokeKind.PropertySet);
				}
				ocx.TpsName = value;
			}
		}
		/// <summary>
		/// Read-only here, since only a getter exists; assigning it will not compile.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(6)]
		public virtual string VoiceMode
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("VoiceMode", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.VoiceMode;
			}
		}
		/// <summary>
		/// Volume, Pitch and Speed below are shorts forwarded unchecked. Any limit on their range
		/// is left to the control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(7)]
		public virtual short Volume
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("Volume", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Volume;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("Volume", ActiveXInvokeKind.PropertySet);
				}
				ocx.Volume = value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(8)]
		public virtual short Pitch
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("Pitch", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Pitch;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("Pitch", ActiveXInvokeKind.PropertySet);
				}
				ocx.Pitch = value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(9)]
		public virtual short Speed
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("Speed", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Speed;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("Speed", ActiveXInvokeKind.PropertySet);
				}
				ocx.Speed = value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(10)]
		public virtual short Expression
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("Expression", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Expression;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("Expression", ActiveXInvokeKind.PropertySet);
				}
				ocx.Expression = value;
			}
		}
		/// <summary>
		/// Read and write through to the control with no caching, so each get makes a fresh COM
		/// call.
		/// </summary>
		[DispId(11)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TextPos
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TextPos", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TextPos;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TextPos", ActiveXInvokeKind.PropertySet);
				}
				ocx.TextPos = value;
			}
		}
		/// <summary>
		/// Forwards to the control's RightToLeft. The Ctl prefix keeps this int property apart from
		/// the inherited Control.RightToLeft, which has a different type and is not forwarded.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(12)]
		public virtual int CtlRightToLeft
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("CtlRightToLeft", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.RightToLeft;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("CtlRightToLeft", ActiveXInvokeKind.PropertySet);
				}
				ocx.RightToLeft = value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(20)]
		public virtual int TagMode
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TagMode", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TagMode;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TagMode", ActiveXInvokeKind.PropertySet);
				}
				ocx.TagMode = value;
			}
		}
		/// <summary>
		/// Forwards to the control's ForeColor with OLE color conversion. Because Control.ForeColor
		/// is not overridden here, setting ForeColor on the wrapper does not reach the control;
		/// only this property does.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[ComAliasName("System.UInt32")]
		[DispId(21)]
		public virtual Color CtlForeColor
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("CtlForeColor", ActiveXInvokeKind.PropertyGet);
				}
				return GetColorFromOleColor(ocx.ForeColor);
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("CtlForeColor", ActiveXInvokeKind.PropertySet);
				}
				ocx.ForeColor = GetOleColorFromColor(value);
			}
		}
		/// <summary>
		/// Int pass-through with the usual null guard.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(40)]
		public virtual int AutoPlay
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("AutoPlay", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.AutoPlay;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("AutoPlay", ActiveXInvokeKind.PropertySet);
				}
				ocx.AutoPlay = value;
			}
		}
		/// <summary>
		/// Short pass-through with the usual null guard.
		/// </summary>
		[DispId(41)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual short Level
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("Level", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Level;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("Level", ActiveXInvokeKind.PropertySet);
				}
				ocx.Level = value;
			}
		}
		/// <summary>
		/// String pass-through; the wrapper neither validates nor stores the value.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(43)]
		public virtual string SRC
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("SRC", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.SRC;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("SRC", ActiveXInvokeKind.PropertySet);
				}
				ocx.SRC = value;
			}
		}
		/// <summary>
		/// String pass-through; the wrapper neither validates nor stores the value.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(44)]
		public virtual string EncodeData
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("EncodeData", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.EncodeData;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("EncodeData", ActiveXInvokeKind.PropertySet);
				}
				ocx.EncodeData = value;
			}
		}
		/// <summary>
		/// Read-only string read live from the control on each access.
		/// </summary>
		[DispId(45)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string Version
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("Version", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Version;
			}
		}
		/// <summary>
		/// Short pass-through with the usual null guard.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(46)]
		public virtual short MenuStyle
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("MenuStyle", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MenuStyle;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("MenuStyle", ActiveXInvokeKind.PropertySet);
				}
				ocx.MenuStyle = value;
			}
		}
		/// <summary>
		/// Read-only int polled from the control; it is separate from the EofEvent notification
		/// below.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(47)]
		public virtual int Eof
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("Eof", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Eof;
			}
		}
		/// <summary>
		/// The read-only properties from here to TPSready query the control on every access and
		/// throw while ocx is null.
		/// </summary>
		[DispId(48)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string TTSinfo
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TTSinfo", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TTSinfo;
			}
		}
		[DispId(49)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string Subtitle
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("Subtitle", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Subtitle;
			}
		}
		[DispId(50)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual short CurrentMode
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("CurrentMode", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CurrentMode;
			}
		}
		[DispId(51)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int AudioChannel
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("AudioChannel", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.AudioChannel;
			}
		}
		/// <summary>
		/// Read-only ints queried from the control; the wrapper does not interpret their values.
		/// </summary>
		[DispId(52)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TJMready
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TJMready", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TJMready;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(53)]
		public virtual int TPSready
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TPSready", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TPSready;
			}
		}
		/// <summary>
		/// Short pass-through with the usual null guard.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(55)]
		public virtual short LifeMode
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("LifeMode", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.LifeMode;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("LifeMode", ActiveXInvokeKind.PropertySet);
				}
				ocx.LifeMode = value;
			}
		}
		/// <summary>
		/// Forwards the string to and from the control unchanged and keeps no copy in the wrapper.
		/// </summary>
		[DispId(56)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string License
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("License", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.License;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("License", ActiveXInvokeKind.PropertySet);
				}
				ocx.License = value;
			}
		}
		/// <summary>
		/// Short pass-through with the usual null guard.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(57)]
		public virtual short TextWidth
		{
			get
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TextWidth", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TextWidth;
			}
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("TextWidth", ActiveXInvokeKind.PropertySet);
				}
				ocx.TextWidth = value;
			}
		}
		/// <summary>
		/// MouthF, MouthW, MouthH and MouthT are write-only: they have no getter, and
		/// Browsable(false) hides them from the property grid. Each set throws while ocx is null.
		/// </summary>
		[DispId(62)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual int MouthF
		{
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("MouthF", ActiveXInvokeKind.PropertySet);
				}
				ocx.MouthF = value;
			}
		}
		[DispId(63)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual short MouthW
		{
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("MouthW", ActiveXInvokeKind.PropertySet);
				}
				ocx.MouthW = value;
			}
		}
		[DispId(64)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual short MouthH
		{
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("MouthH", ActiveXInvokeKind.PropertySet);
				}
				ocx.MouthH = value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(65)]
		[Browsable(false)]
		public virtual short MouthT
		{
			set
			{
				if (ocx == null)
				{
					throw new InvalidActiveXStateException("MouthT", ActiveXInvokeKind.PropertySet);
				}
				ocx.MouthT = value;
			}
		}
		/// <summary>
		/// Each event accessor pair is Synchronized, so add and remove lock on this instance.
		/// Combine with a null value leaves the list unchanged, removing an unknown handler does
		/// nothing, and adding the same handler twice makes it run twice.
		/// </summary>
		public event EventHandler MouseLeaveEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				AxMouseLeaveEvent = (EventHandler)System.Delegate.Combine(AxMouseLeaveEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				AxMouseLeaveEvent = (EventHandler)System.Delegate.Remove(AxMouseLeaveEvent, value);
			}
		}
		/// <summary>
		/// Uses the same locked Combine and Remove pattern over AxMouseEnterEvent.
		/// </summary>
		public event EventHandler MouseEnterEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				AxMouseEnterEvent = (EventHandler)System.Delegate.Combine(AxMouseEnterEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				AxMouseEnterEvent = (EventHandler)System.Delegate.Remove(AxMouseEnterEvent, value);
			}
		}
		/// <summary>
		/// The handler receives a _ITPhotoPlayerEvents_WordPositionEvent argument object, passed
		/// through unchanged by RaiseOnWordPosition.
		/// </summary>
		public event _ITPhotoPlayerEvents_WordPositionEventHandler WordPosition
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				WordPositionEvent = (_ITPhotoPlayerEvents_WordPositionEventHandler)System.Delegate.Combine(WordPositionEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				WordPositionEvent = (_ITPhotoPlayerEvents_WordPositionEventHandler)System.Delegate.Remove(WordPositionEvent, value);
			}
		}
		/// <summary>
		/// The mouse and key events below use control-specific argument types, not the standard
		/// Windows Forms MouseEventArgs or KeyEventArgs.
		/// </summary>
		public event _ITPhotoPlayerEvents_MouseUpEventHandler MouseUpEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				MouseUpEventEvent = (_ITPhotoPlayerEvents_MouseUpEventHandler)System.Delegate.Combine(MouseUpEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				MouseUpEventEvent = (_ITPhotoPlayerEvents_MouseUpEventHandler)System.Delegate.Remove(MouseUpEventEvent, value);
			}
		}
		public event _ITPhotoPlayerEvents_MouseMoveEventHandler MouseMoveEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				MouseMoveEventEvent = (_ITPhotoPlayerEvents_MouseMoveEventHandler)System.Delegate.Combine(MouseMoveEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				MouseMoveEventEvent = (_ITPhotoPlayerEvents_MouseMoveEventHandler)System.Delegate.Remove(MouseMoveEventEvent, value);
			}
		}
		public event _ITPhotoPlayerEvents_MouseDownEventHandler MouseDownEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				MouseDownEventEvent = (_ITPhotoPlayerEvents_MouseDownEventHandler)System.Delegate.Combine(MouseDownEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				MouseDownEventEvent = (_ITPhotoPlayerEvents_MouseDownEventHandler)System.Delegate.Remove(MouseDownEventEvent, value);
			}
		}
		public event _ITPhotoPlayerEvents_KeyUpEventHandler KeyUpEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				KeyUpEventEvent = (_ITPhotoPlayerEvents_KeyUpEventHandler)System.Delegate.Combine(KeyUpEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				KeyUpEventEvent = (_ITPhotoPlayerEvents_KeyUpEventHandler)System.Delegate.Remove(KeyUpEventEvent, value);
			}
		}
		public event _ITPhotoPlayerEvents_KeyPressEventHandler KeyPressEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				KeyPressEventEvent = (_ITPhotoPlayerEvents_KeyPressEventHandler)System.Delegate.Combine(KeyPressEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				KeyPressEventEvent = (_ITPhotoPlayerEvents_KeyPressEventHandler)System.Delegate.Remove(KeyPressEventEvent, value);
			}
		}
		public event _ITPhotoPlayerEvents_KeyDownEventHandler KeyDownEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				KeyDownEventEvent = (_ITPhotoPlayerEvents_KeyDownEventHandler)System.Delegate.Combine(KeyDownEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				KeyDownEventEvent = (_ITPhotoPlayerEvents_KeyDownEventHandler)System.Delegate.Remove(KeyDownEventEvent, value);
			}
		}
		/// <summary>
		/// DblClick carries its own argument type, unlike ClickEvent, which uses plain EventArgs.
		/// </summary>
		public event _ITPhotoPlayerEvents_DblClickEventHandler DblClick
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				DblClickEvent = (_ITPhotoPlayerEvents_DblClickEventHandler)System.Delegate.Combine(DblClickEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				DblClickEvent = (_ITPhotoPlayerEvents_DblClickEventHandler)System.Delegate.Remove(DblClickEvent, value);
			}
		}
		/// <summary>
		/// Named apart from Control.Click, so its handlers receive only what RaiseOnClickEvent
		/// passes, not the inherited Windows Forms click.
		/// </summary>
		public event EventHandler ClickEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				AxClickEventEvent = (EventHandler)System.Delegate.Combine(AxClickEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				AxClickEventEvent = (EventHandler)System.Delegate.Remove(AxClickEventEvent, value);
			}
		}
		/// <summary>
		/// StartPlay, TpsChange and TjmChange each have their own argument types, passed through
		/// unchanged by the matching RaiseOn method.
		/// </summary>
		public event _ITPhotoPlayerEvents_StartPlayEventHandler StartPlay
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				StartPlayEvent = (_ITPhotoPlayerEvents_StartPlayEventHandler)System.Delegate.Combine(StartPlayEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				StartPlayEvent = (_ITPhotoPlayerEvents_StartPlayEventHandler)System.Delegate.Remove(StartPlayEvent, value);
			}
		}
		public event _ITPhotoPlayerEvents_TpsChangeEventHandler TpsChange
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				TpsChangeEvent = (_ITPhotoPlayerEvents_TpsChangeEventHandler)System.Delegate.Combine(TpsChangeEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				TpsChangeEvent = (_ITPhotoPlayerEvents_TpsChangeEventHandler)System.Delegate.Remove(TpsChangeEvent, value);
			}
		}
		public event _ITPhotoPlayerEvents_TjmChangeEventHandler TjmChange
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				TjmChangeEvent = (_ITPhotoPlayerEvents_TjmChangeEventHandler)System.Delegate.Combine(TjmChangeEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				TjmChangeEvent = (_ITPhotoPlayerEvents_TjmChangeEventHandler)System.Delegate.Remove(TjmChangeEvent, value);
			}
		}
		/// <summary>
		/// TextChange uses plain EventArgs and is separate from the inherited TextChanged event.
		/// </summary>
		public event EventHandler TextChange
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				TextChangeEvent = (EventHandler)System.Delegate.Combine(TextChangeEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				TextChangeEvent = (EventHandler)System.Delegate.Remove(TextChangeEvent, value);
			}
		}
		public event _ITPhotoPlayerEvents_PauseEventHandler PauseEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				PauseEventEvent = (_ITPhotoPlayerEvents_PauseEventHandler)System.Delegate.Combine(PauseEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				PauseEventEvent = (_ITPhotoPlayerEvents_PauseEventHandler)System.Delegate.Remove(PauseEventEvent, value);
			}
		}
		public event _ITPhotoPlayerEvents_StopEventHandler StopEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				StopEventEvent = (_ITPhotoPlayerEvents_StopEventHandler)System.Delegate.Combine(StopEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				StopEventEvent = (_ITPhotoPlayerEvents_StopEventHandler)System.Delegate.Remove(StopEventEvent, value);
			}
		}
		/// <summary>
		/// The designer's default event, as set by the class attribute; it carries plain EventArgs.
		/// </summary>
		public event EventHandler EofEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				EofEventEvent = (EventHandler)System.Delegate.Combine(EofEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				EofEventEvent = (EventHandler)System.Delegate.Remove(EofEventEvent, value);
			}
		}
		/// <summary>
		/// Each method below checks ocx first, throwing InvalidActiveXStateException with the
		/// MethodInvoke kind, then makes one direct call on the control with the argument
		/// unchanged.
		/// </summary>
		public virtual void SyncVisualCommand(short nCommand)
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("SyncVisualCommand", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SyncVisualCommand(nCommand);
		}
		public virtual void UnloadTPS()
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("UnloadTPS", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.UnloadTPS();
		}
		public virtual void UnloadTJM()
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("UnloadTJM", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.UnloadTJM();
		}
		/// <summary>
		/// The parameter is unsigned, so callers holding an int must cast, and negative values
		/// become large positives.
		/// </summary>
		public virtual void SetPosition(uint ulPosition)
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("SetPosition", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetPosition(ulPosition);
		}
		/// <summary>
		/// The name string goes to the control unchanged; the wrapper records nothing about what is
		/// loaded.
		/// </summary>
		public virtual void LoadTPS(string bszName)
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("LoadTPS", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.LoadTPS(bszName);
		}
		public virtual void LoadTJM(string bszName)
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("LoadTJM", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.LoadTJM(bszName);
		}
		/// <summary>
		/// SetFontStyle, SetFontSize and SetFontName act on the control directly and do not update
		/// the managed Font property's base value.
		/// </summary>
		public virtual void SetFontStyle(int nStyle)
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("SetFontStyle", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetFontStyle(nStyle);
		}
		public virtual void SetFontSize(int nSize)
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("SetFontSize", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetFontSize(nSize);
		}
		public virtual void SetFontName(string bszFont)
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("SetFontName", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetFontName(bszFont);
		}
		/// <summary>
		/// The Ctl prefix keeps this apart from Control.Hide, which hides the host window; this one
		/// calls the control's own Hide method.
		/// </summary>
		public virtual void CtlHide()
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("CtlHide", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Hide();
		}
		/// <summary>
		/// Calls the control's own Show, not Control.Show on the host window.
		/// </summary>
		public virtual void CtlShow()
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("CtlShow", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Show();
		}
		/// <summary>
		/// The int is forwarded to the control's Skip with no check of its range.
		/// </summary>
		public virtual void Skip(int nWord)
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("Skip", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Skip(nWord);
		}
		/// <summary>
		/// Takes no arguments and simply calls the control's PlayText.
		/// </summary>
		public virtual void PlayText()
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("PlayText", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.PlayText();
		}
		public virtual void Pause()
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("Pause", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Pause();
		}
		/// <summary>
		/// The int is forwarded to the control's Play with no check of its range.
		/// </summary>
		public virtual void Play(int nWord)
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("Play", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Play(nWord);
		}
		public virtual void Stop()
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("Stop", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Stop();
		}
		/// <summary>
		/// Calls the control's Refresh, not Control.Refresh, which would only repaint the host
		/// window.
		/// </summary>
		public virtual void CtlRefresh()
		{
			if (ocx == null)
			{
				throw new InvalidActiveXStateException("CtlRefresh", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Refresh();
		}
		/// <summary>
		/// AxHost calls this to start event delivery, and it needs ocx from AttachInterfaces. Any
		/// exception is discarded, so a failure leaves no connection and no sign of the error.
		/// </summary>
		protected override void CreateSink()
		{
			try
			{
				// The multicaster must exist before the cookie, because the cookie advises it as
				// the sink.
				eventMulticaster = new AxTPhotoPlayerEventMulticaster(this);
				// ConnectionPointCookie finds the _ITPhotoPlayerEvents connection point on ocx and
				// advises the multicaster. If ocx is null or lacks that point, the constructor
				// throws and cookie stays null.
				cookie = new ConnectionPointCookie(ocx, eventMulticaster, typeof(TALKPHOTOLib._ITPhotoPlayerEvents));
			}
			catch (Exception)
			{
			}
		}
		/// <summary>
		/// Breaks the connection made by CreateSink. If cookie is null, the resulting
		/// NullReferenceException is caught, so detaching after a failed attach does nothing.
		/// </summary>
		protected override void DetachSink()
		{
			try
			{
				cookie.Disconnect();
			}
			catch (Exception)
			{
			}
		}
		/// <summary>
		/// GetOcx returns the created COM object, and the cast asks it for ITPhotoPlayer. If the
		/// cast throws, the exception is dropped and ocx stays null, so later members raise
		/// InvalidActiveXStateException.
		/// </summary>
		protected override void AttachInterfaces()
		{
			try
			{
				ocx = (TALKPHOTOLib.ITPhotoPlayer)base.GetOcx();
			}
			catch (Exception)
			{
			}
		}
		/// <summary>
		/// Each RaiseOn method invokes its delegate list on the calling thread, in subscription
		/// order, and does nothing when there are no subscribers. Sender and arguments are passed
		/// through unchanged.
		/// </summary>
		internal void RaiseOnMouseLeaveEvent(object sender, EventArgs e)
		{
			if (AxMouseLeaveEvent != null)
			{
				AxMouseLeaveEvent(sender, e);
			}
		}
		internal void RaiseOnMouseEnterEvent(object sender, EventArgs e)
		{
			if (AxMouseEnterEvent != null)
			{
				AxMouseEnterEvent(sender, e);
			}
		}
		/// <summary>
		/// Passes the control's word-position argument object straight to WordPosition subscribers.
		/// </summary>
		internal void RaiseOnWordPosition(object sender, _ITPhotoPlayerEvents_WordPositionEvent e)
		{
			if (WordPositionEvent != null)
			{
				WordPositionEvent(sender, e);
			}
		}
		internal void RaiseOnMouseUpEvent(object sender, _ITPhotoPlayerEvents_MouseUpEvent e)
		{
			if (MouseUpEventEvent != null)
			{
				MouseUpEventEvent(sender, e);
			}
		}
		internal void RaiseOnMouseMoveEvent(object sender, _ITPhotoPlayerEvents_MouseMoveEvent e)
		{
			if (MouseMoveEventEvent != null)
			{
				MouseMoveEventEvent(sender, e);
			}
		}
		internal void RaiseOnMouseDownEvent(object sender, _ITPhotoPlayerEvents_MouseDownEvent e)
		{
			if (MouseDownEventEvent != null)
			{
				MouseDownEventEvent(sender, e);
			}
		}
		internal void RaiseOnKeyUpEvent(object sender, _ITPhotoPlayerEvents_KeyUpEvent e)
		{
			if (KeyUpEventEvent != null)
			{
				KeyUpEventEvent(sender, e);
			}
		}
		internal void RaiseOnKeyPressEvent(object sender, _ITPhotoPlayerEvents_KeyPressEvent e)
		{
			if (KeyPressEventEvent != null)
			{
				KeyPressEventEvent(sender, e);
			}
		}
		internal void RaiseOnKeyDownEvent(object sender, _ITPhotoPlayerEvents_KeyDownEvent e)
		{
			if (KeyDownEventEvent != null)
			{
				KeyDownEventEvent(sender, e);
			}
		}
		internal void RaiseOnDblClick(object sender, _ITPhotoPlayerEvents_DblClickEvent e)
		{
			if (DblClickEvent != null)
			{
				DblClickEvent(sender, e);
			}
		}
		/// <summary>
		/// Feeds ClickEvent only; the inherited Control.Click is not raised from here.
		/// </summary>
		internal void RaiseOnClickEvent(object sender, EventArgs e)
		{
			if (AxClickEventEvent != null)
			{
				AxClickEventEvent(sender, e);
			}
		}
		internal void RaiseOnStartPlay(object sender, _ITPhotoPlayerEvents_StartPlayEvent e)
		{
			if (StartPlayEvent != null)
			{
				StartPlayEvent(sender, e);
			}
		}
		internal void RaiseOnTpsChange(object sender, _ITPhotoPlayerEvents_TpsChangeEvent e)
		{
			if (TpsChangeEvent != null)
			{
				TpsChangeEvent(sender, e);
			}
		}
		internal void RaiseOnTjmChange(object sender, _ITPhotoPlayerEvents_TjmChangeEvent e)
		{
			if (TjmChangeEvent != null)
			{
				TjmChangeEvent(sender, e);
			}
		}
		/// <summary>
		/// Feeds the TextChange event, which is separate from the inherited TextChanged.
		/// </summary>
		internal void RaiseOnTextChange(object sender, EventArgs e)
		{
			if (TextChangeEvent != null)
			{
				TextChangeEvent(sender, e);
			}
		}
		internal void RaiseOnPauseEvent(object sender, _ITPhotoPlayerEvents_PauseEvent e)
		{
			if (PauseEventEvent != null)
			{
				PauseEventEvent(sender, e);
			}
		}
		internal void RaiseOnStopEvent(object sender, _ITPhotoPlayerEvents_StopEvent e)
		{
			if (StopEventEvent != null)
			{
				StopEventEvent(sender, e);
			}
		}
		/// <summary>
		/// Feeds EofEvent, the designer's default event; the Eof property must still be read
		/// separately if its value is needed.
		/// </summary>
		internal void RaiseOnEofEvent(object sender, EventArgs e)
		{
			if (EofEventEvent != null)
			{
				EofEventEvent(sender, e);
			}
		}
	}
}
