/*
 * Receives event callbacks through the TALKPHOTOLib._ITPhotoPlayerEvents interface and forwards
 * each one to the AxTPhotoPlayer given to the constructor. Each callback packs its arguments into
 * a matching event-args object, or a plain EventArgs when it has none, then calls one of the
 * parent's Raise methods. The parent is passed as the sender, so handlers see the wrapper control
 * and not this multicaster. The only shared state is the parent reference, set once at
 * construction, and every callback needs it to be non-null.
 */
namespace AxTALKPHOTOLib
{
    #region ActiveX event multicaster
    
    public class AxTPhotoPlayerEventMulticaster : TALKPHOTOLib._ITPhotoPlayerEvents
    {
        
        /// <summary>
        /// The control that receives every forwarded event. Nothing in this class reassigns it, so
        /// one multicaster serves exactly one control.
        /// </summary>
        private AxTPhotoPlayer parent;
        
        public AxTPhotoPlayerEventMulticaster(AxTPhotoPlayer parent)
        {
            // The parent is not checked here, so a null parent only shows up as a
            // NullReferenceException when the first event arrives.
            this.parent = parent;
        }
        
        /// <summary>
        /// The callbacks are virtual, so a subclass can override a single event to intercept or
        /// change it before it reaches the parent.
        /// </summary>
        public virtual void MouseLeave()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnMouseLeaveEvent(this.parent, e);
        }
        
        public virtual void MouseEnter()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnMouseEnterEvent(this.parent, e);
        }
        
        public virtual void WordPosition(int nFlag, int nPos, string szWord, int nSize)
        {
            // The four word-position values are forwarded unchanged and in the order they arrive:
            // flag, position, word text, then size.
            _ITPhotoPlayerEvents_WordPositionEvent e = new _ITPhotoPlayerEvents_WordPositionEvent(nFlag, nPos, szWord, nSize);
            this.parent.RaiseOnWordPosition(this.parent, e);
        }
        
        public virtual void MouseUp(short button, short shift, int posX, int posY)
        {
            // The mouse callbacks keep button and shift as short and the coordinates as int,
            // passing all four straight into the event-args constructor.
            _ITPhotoPlayerEvents_MouseUpEvent e = new _ITPhotoPlayerEvents_MouseUpEvent(button, shift, posX, posY);
            this.parent.RaiseOnMouseUpEvent(this.parent, e);
        }
        
        public virtual void MouseMove(short button, short shift, int posX, int posY)
        {
            _ITPhotoPlayerEvents_MouseMoveEvent e = new _ITPhotoPlayerEvents_MouseMoveEvent(button, shift, posX, posY);
            this.parent.RaiseOnMouseMoveEvent(this.parent, e);
        }
        
        public virtual void MouseDown(short button, short shift, int posX, int posY)
        {
            _ITPhotoPlayerEvents_MouseDownEvent e = new _ITPhotoPlayerEvents_MouseDownEvent(button, shift, posX, posY);
            this.parent.RaiseOnMouseDownEvent(this.parent, e);
        }
        
        public virtual void KeyUp(short keycode, short shiftcode)
        {
            // The key callbacks pass the key code and shift state through as raw shorts, with no
            // mapping to .NET key types.
            _ITPhotoPlayerEvents_KeyUpEvent e = new _ITPhotoPlayerEvents_KeyUpEvent(keycode, shiftcode);
            this.parent.RaiseOnKeyUpEvent(this.parent, e);
        }
        
        public virtual void KeyPress(short key)
        {
            _ITPhotoPlayerEvents_KeyPressEvent e = new _ITPhotoPlayerEvents_KeyPressEvent(key);
            this.parent.RaiseOnKeyPressEvent(this.parent, e);
        }
        
        public virtual void KeyDown(short keycode, short shiftcode)
        {
            _ITPhotoPlayerEvents_KeyDownEvent e = new _ITPhotoPlayerEvents_KeyDownEvent(keycode, shiftcode);
            this.parent.RaiseOnKeyDownEvent(this.parent, e);
        }
        
        /// <summary>
        /// Unlike Click, which has no arguments and so sends an empty EventArgs, DblClick carries
        /// the X and Y position of the double-click.
        /// </summary>
        public virtual void DblClick(int nPosX, int nPosY)
        {
            _ITPhotoPlayerEvents_DblClickEvent e = new _ITPhotoPlayerEvents_DblClickEvent(nPosX, nPosY);
            this.parent.RaiseOnDblClick(this.parent, e);
        }
        
        public virtual void Click()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnClickEvent(this.parent, e);
        }
        
        public virtual void StartPlay(int nWords)
        {
            // StartPlay, Pause and Stop each forward only a word count, nWords, unchanged.
            _ITPhotoPlayerEvents_StartPlayEvent e = new _ITPhotoPlayerEvents_StartPlayEvent(nWords);
            this.parent.RaiseOnStartPlay(this.parent, e);
        }
        
        public virtual void TpsChange(string szName)
        {
            _ITPhotoPlayerEvents_TpsChangeEvent e = new _ITPhotoPlayerEvents_TpsChangeEvent(szName);
            this.parent.RaiseOnTpsChange(this.parent, e);
        }
        
        public virtual void TjmChange(string szName)
        {
            _ITPhotoPlayerEvents_TjmChangeEvent e = new _ITPhotoPlayerEvents_TjmChangeEvent(szName);
            this.parent.RaiseOnTjmChange(this.parent, e);
        }
        
        public virtual void TextChange()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnTextChange(this.parent, e);
        }
        
        public virtual void Pause(int nWords)
        {
            _ITPhotoPlayerEvents_PauseEvent e = new _ITPhotoPlayerEvents_PauseEvent(nWords);
            this.parent.RaiseOnPauseEvent(this.parent, e);
        }
        
        public virtual void Stop(int nWords)
        {
            _ITPhotoPlayerEvents_StopEvent e = new _ITPhotoPlayerEvents_StopEvent(nWords);
            this.parent.RaiseOnStopEvent(this.parent, e);
        }
        
        /// <summary>
        /// Eof has no arguments, so a new empty EventArgs is built on each call, as in Click and
        /// TextChange.
        /// </summary>
        public virtual void Eof()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnEofEvent(this.parent, e);
        }
    }
    #endregion
}
