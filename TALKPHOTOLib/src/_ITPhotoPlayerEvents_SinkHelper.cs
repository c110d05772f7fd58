using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using Microsoft.Win32;


namespace TALKPHOTOLib
{
    /// <summary>
    /// Receives event calls from the player control and forwards each one to the .NET delegate
    /// stored for it. ClassInterfaceType.None means COM sees only the implemented event interface,
    /// not a generated class interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _ITPhotoPlayerEvents_SinkHelper : TALKPHOTOLib._ITPhotoPlayerEvents
    {
        /// <summary>
        /// Connection cookie for this sink's advise on the control's connection point. The
        /// constructor sets it to 0, so 0 means no connection has been recorded yet.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Each delegate field is public so the owning event provider can combine handlers into it
        /// and remove them again. A null field means no handler is registered, and that event is
        /// dropped.
        /// </summary>
        public _ITPhotoPlayerEvents_MouseLeaveEventHandler m_MouseLeaveDelegate;
        public _ITPhotoPlayerEvents_MouseEnterEventHandler m_MouseEnterDelegate;
        public _ITPhotoPlayerEvents_WordPositionEventHandler m_WordPositionDelegate;
        public _ITPhotoPlayerEvents_MouseUpEventHandler m_MouseUpDelegate;
        public _ITPhotoPlayerEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public _ITPhotoPlayerEvents_MouseDownEventHandler m_MouseDownDelegate;
        public _ITPhotoPlayerEvents_KeyUpEventHandler m_KeyUpDelegate;
        public _ITPhotoPlayerEvents_KeyPressEventHandler m_KeyPressDelegate;
        public _ITPhotoPlayerEvents_KeyDownEventHandler m_KeyDownDelegate;
        public _ITPhotoPlayerEvents_DblClickEventHandler m_DblClickDelegate;
        public _ITPhotoPlayerEvents_ClickEventHandler m_ClickDelegate;
        public _ITPhotoPlayerEvents_StartPlayEventHandler m_StartPlayDelegate;
        public _ITPhotoPlayerEvents_TpsChangeEventHandler m_TpsChangeDelegate;
        public _ITPhotoPlayerEvents_TjmChangeEventHandler m_TjmChangeDelegate;
        public _ITPhotoPlayerEvents_TextChangeEventHandler m_TextChangeDelegate;
        public _ITPhotoPlayerEvents_PauseEventHandler m_PauseDelegate;
        public _ITPhotoPlayerEvents_StopEventHandler m_StopDelegate;
        public _ITPhotoPlayerEvents_EofEventHandler m_EofDelegate;

        public void MouseLeave()
        {
            // The null check lets the control raise an event nobody subscribed to without throwing
            // a NullReferenceException.
            if (m_MouseLeaveDelegate != null)
            {
                m_MouseLeaveDelegate();
            }
        }

        public void MouseEnter()
        {
            if (m_MouseEnterDelegate != null)
            {
                m_MouseEnterDelegate();
            }
        }

        /// <summary>
        /// The four arguments are passed through unchanged and in the same order; their meaning is
        /// set by the player control.
        /// </summary>
        public void WordPosition(int a, int b, string c, int d)
        {
            if (m_WordPositionDelegate != null)
            {
                m_WordPositionDelegate(a, b, c, d);
            }
        }

        /// <summary>
        /// The mouse events take two shorts, then two ints, matching the event interface signature.
        /// Reordering or retyping them would break the match with the delegate.
        /// </summary>
        public void MouseUp(short a, short b, int c, int d)
        {
            if (m_MouseUpDelegate != null)
            {
                m_MouseUpDelegate(a, b, c, d);
            }
        }

        public void MouseMove(short a, short b, int c, int d)
        {
            if (m_MouseMoveDelegate != null)
            {
                m_MouseMoveDelegate(a, b, c, d);
            }
        }

        public void MouseDown(short a, short b, int c, int d)
        {
            if (m_MouseDownDelegate != null)
            {
                m_MouseDownDelegate(a, b, c, d);
            }
        }

        public void KeyUp(short a, short b)
        {
            if (m_KeyUpDelegate != null)
            {
                m_KeyUpDelegate(a, b);
            }
        }

        public void KeyPress(short a)
        {
            if (m_KeyPressDelegate != null)
            {
                m_KeyPressDelegate(a);
            }
        }

        public void KeyDown(short a, short b)
        {
            if (m_KeyDownDelegate != null)
            {
                m_KeyDownDelegate(a, b);
            }
        }

        public void DblClick(int a, int b)
        {
            if (m_DblClickDelegate != null)
            {
                m_DblClickDelegate(a, b);
            }
        }

        public void Click()
        {
            if (m_ClickDelegate != null)
            {
                m_ClickDelegate();
            }
        }

        public void StartPlay(int a)
        {
            if (m_StartPlayDelegate != null)
            {
                m_StartPlayDelegate(a);
            }
        }

        public void TpsChange(string a)
        {
            if (m_TpsChangeDelegate != null)
            {
                m_TpsChangeDelegate(a);
            }
        }

        public void TjmChange(string a)
        {
            if (m_TjmChangeDelegate != null)
            {
                m_TjmChangeDelegate(a);
            }
        }

        public void TextChange()
        {
            if (m_TextChangeDelegate != null)
            {
                m_TextChangeDelegate();
            }
        }

        public void Pause(int a)
        {
            if (m_PauseDelegate != null)
            {
                m_PauseDelegate(a);
            }
        }

        public void Stop(int a)
        {
            if (m_StopDelegate != null)
            {
                m_StopDelegate(a);
            }
        }

        public void Eof()
        {
            if (m_EofDelegate != null)
            {
                m_EofDelegate();
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly can create a sink. Every handler starts unset
        /// and the cookie starts at 0 until the sink is advised.
        /// </summary>
        internal _ITPhotoPlayerEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_MouseLeaveDelegate = null;
            m_MouseEnterDelegate = null;
            m_WordPositionDelegate = null;
            m_MouseUpDelegate = null;
            m_MouseMoveDelegate = null;
            m_MouseDownDelegate = null;
            m_KeyUpDelegate = null;
            m_KeyPressDelegate = null;
            m_KeyDownDelegate = null;
            m_DblClickDelegate = null;
            m_ClickDelegate = null;
            m_StartPlayDelegate = null;
            m_TpsChangeDelegate = null;
            m_TjmChangeDelegate = null;
            m_TextChangeDelegate = null;
            m_PauseDelegate = null;
            m_StopDelegate = null;
            m_EofDelegate = null;
        }
    }
}
