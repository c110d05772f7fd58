/*
 * Declares the managed view of a COM player control so .NET code can create it, call its commands
 * and receive its callbacks. ITPhotoPlayer is the command surface, TPhotoPlayerClass is the
 * creatable class whose extern methods the runtime forwards to the native object, and
 * _ITPhotoPlayerEvents is the dispatch-only outgoing interface the object calls back on. The
 * delegates give managed handlers one signature per event method. Nothing here holds state of its
 * own, so the GUIDs, dispatch IDs and parameter types have to stay as the registered type library
 * defines them.
 */
namespace TALKPHOTOLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using stdole;
    
    
    /// <summary>
    /// Marked dual with no InterfaceType attribute, so the runtime binds through the vtable.
    /// Members must stay in declaration order because each position maps to a native slot, and
    /// inserting or reordering methods would send calls to the wrong function. The GUID is the
    /// interface identifier used when the runtime queries the object for this interface.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("40D10BEE-2B10-11D4-BDD5-0060977007E0")]
    public interface ITPhotoPlayer
    {
        
        /// <summary>
        /// -512 is the standard dispatch ID for a stock Font property. The font is passed as an
        /// IFontDisp COM pointer, not as a managed font object.
        /// </summary>
        [DispId(-512)]
        void let_Font([In, MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IFontDisp")] IFontDisp ppFont);
        
        /// <summary>
        /// -522 is the standard dispatch ID for the stock MouseIcon property. The image is passed
        /// as an IPictureDisp COM pointer.
        /// </summary>
        [DispId(-522)]
        void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IPictureDisp")] IPictureDisp ppMouseIcon);
        
        [DispId(13)]
        void Refresh();
        
        [DispId(14)]
        void Stop();
        
        [DispId(16)]
        void Play([In] int nWord);
        
        [DispId(17)]
        void Pause();
        
        [DispId(18)]
        void PlayText();
        
        [DispId(19)]
        void Skip([In] int nWord);
        
        [DispId(22)]
        void Show();
        
        [DispId(23)]
        void Hide();
        
        /// <summary>
        /// BStr marshaling converts the managed string to a BSTR for the call, and a managed null
        /// arrives as a null BSTR.
        /// </summary>
        [DispId(30)]
        void SetFontName([MarshalAs(UnmanagedType.BStr)] string bszFont);
        
        [DispId(31)]
        void SetFontSize(int nSize);
        
        [DispId(32)]
        void SetFontStyle(int nStyle);
        
        [DispId(38)]
        void LoadTJM([MarshalAs(UnmanagedType.BStr)] string bszName);
        
        [DispId(39)]
        void LoadTPS([MarshalAs(UnmanagedType.BStr)] string bszName);
    }
    
    /// <summary>
    /// A creatable class, so new TPhotoPlayerClass() makes the runtime create the native object by
    /// this CLSID; if the control is not registered, construction throws a COMException.
    /// ClassInterface None means no extra class interface is generated. The source interface list
    /// names the events interface the runtime connects through connection points when a handler is
    /// added. That list is null-separated and ends with a double null, so the trailing \0\0 must
    /// stay.
    /// </summary>
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("1CC506A7-1B8D-11D4-BDD5-0060977007E0")]
    [ComSourceInterfaces("TALKPHOTOLib._ITPhotoPlayerEvents\0\0")]
    public class TPhotoPlayerClass : ITPhotoPlayer, TPhotoPlayer, _ITPhotoPlayerEvents_Event
    {
        
        /// <summary>
        /// InternalCall extern methods have no managed body. The runtime forwards each call to the
        /// native object through the matching interface member, so these signatures and dispatch
        /// IDs must match ITPhotoPlayer exactly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-512)]
        public virtual extern void let_Font([In, MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IFontDisp")] IFontDisp ppFont);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-522)]
        public virtual extern void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IPictureDisp")] IPictureDisp ppMouseIcon);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern void Refresh();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        public virtual extern void Stop();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        public virtual extern void Play([In] int nWord);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(17)]
        public virtual extern void Pause();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        public virtual extern void PlayText();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        public virtual extern void Skip([In] int nWord);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(22)]
        public virtual extern void Show();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(23)]
        public virtual extern void Hide();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(30)]
        public virtual extern void SetFontName([MarshalAs(UnmanagedType.BStr)] string bszFont);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(31)]
        public virtual extern void SetFontSize(int nSize);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(32)]
        public virtual extern void SetFontStyle(int nStyle);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(38)]
        public virtual extern void LoadTJM([MarshalAs(UnmanagedType.BStr)] string bszName);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(39)]
        public virtual extern void LoadTPS([MarshalAs(UnmanagedType.BStr)] string bszName);
    }
    
    /// <summary>
    /// A dispatch-only outgoing interface. The native object raises each event by calling
    /// IDispatch::Invoke with these dispatch IDs, so the IDs and parameter types decide which
    /// handler runs and what it receives; names and declaration order do not.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("40D10BEF-2B10-11D4-BDD5-0060977007E0")]
    public interface _ITPhotoPlayerEvents
    {
        
        [DispId(1)]
        void Eof();
        
        /// <summary>
        /// This callback is separate from the ITPhotoPlayer.Stop command and has its own dispatch
        /// ID. Its nWords value comes from the native object.
        /// </summary>
        [DispId(2), PreserveSig()]
        void Stop([In] int nWords);
        
        [DispId(3), PreserveSig()]
        void Pause([In] int nWords);
        
        [DispId(4), PreserveSig()]
        void TextChange();
        
        [DispId(5), PreserveSig()]
        void TjmChange([In, MarshalAs(UnmanagedType.BStr)] string szName);
        
        [DispId(6), PreserveSig()]
        void TpsChange([In, MarshalAs(UnmanagedType.BStr)] string szName);
        
        [DispId(7), PreserveSig()]
        void StartPlay([In] int nWords);
        
        [DispId(9), PreserveSig()]
        void Click();
        
        [DispId(10), PreserveSig()]
        void DblClick([In] int nPosX, [In] int nPosY);
        
        /// <summary>
        /// Key and shift codes arrive as 16-bit shorts, and the handler must declare them the same
        /// way to receive matching values.
        /// </summary>
        [DispId(11), PreserveSig()]
        void KeyDown([In] short keycode, [In] short shiftcode);
        
        [DispId(12), PreserveSig()]
        void KeyPress([In] short key);
        
        [DispId(13), PreserveSig()]
        void KeyUp([In] short keycode, [In] short shiftcode);
        
        [DispId(14), PreserveSig()]
        void MouseDown([In] short Button, [In] short Shift, [In] int posX, [In] int posY);
        
        [DispId(15), PreserveSig()]
        void MouseMove([In] short Button, [In] short Shift, [In] int posX, [In] int posY);
        
        [DispId(16), PreserveSig()]
        void MouseUp([In] short Button, [In] short Shift, [In] int posX, [In] int posY);
        
        /// <summary>
        /// This callback carries four values. szWord arrives as a BSTR and is converted to a
        /// managed string before any handler sees it.
        /// </summary>
        [DispId(17), PreserveSig()]
        void WordPosition([In] int nFlag, [In] int nPos, [In, MarshalAs(UnmanagedType.BStr)] string szWord, [In] int nSize);
        
        [DispId(18)]
        void MouseEnter();
        
        [DispId(19)]
        void MouseLeave();
    }
    
    /// <summary>
    /// Hidden and not COM-visible, so these delegates serve only managed subscription. Each
    /// delegate's parameter list mirrors the event method with the same suffix, so a change to one
    /// side needs the same change on the other.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_ClickEventHandler();
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_DblClickEventHandler([In] int nPosX, [In] int nPosY);
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_EofEventHandler();
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_KeyDownEventHandler([In] short keycode, [In] short shiftcode);
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_KeyPressEventHandler([In] short key);
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_KeyUpEventHandler([In] short keycode, [In] short shiftcode);
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_MouseDownEventHandler([In] short Button, [In] short Shift, [In] int posX, [In] int posY);
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_MouseEnterEventHandler();
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_MouseLeaveEventHandler();
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_MouseMoveEventHandler([In] short Button, [In] short Shift, [In] int posX, [In] int posY);
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_MouseUpEventHandler([In] short Button, [In] short Shift, [In] int posX, [In] int posY);
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_PauseEventHandler([In] int nWords);
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_StartPlayEventHandler([In] int nWords);
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_StopEventHandler([In] int nWords);
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_TextChangeEventHandler();
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_TjmChangeEventHandler([In, MarshalAs(UnmanagedType.BStr)] string szName);
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_TpsChangeEventHandler([In, MarshalAs(UnmanagedType.BStr)] string szName);
    
    /// <summary>
    /// Keeps the BStr marshaling on szWord so the string reaches the handler the same way it
    /// reaches the WordPosition event method.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public delegate void _ITPhotoPlayerEvents_WordPositionEventHandler([In] int nFlag, [In] int nPos, [In, MarshalAs(UnmanagedType.BStr)] string szWord, [In] int nSize);
}
