/*
 * Receives event calls through the _ITPhotoPlayerEvents interface and passes each one on to a
 * matching public delegate field. Every event method reads only its own field and invokes it with
 * the arguments unchanged, or does nothing when that field is null. The constructor is internal,
 * so code outside this assembly cannot create an instance. A new instance leaves every event
 * unhandled until its delegate fields are assigned.
 */
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using Microsoft.Win32;


namespace TALKPHOTOLib
{
    /// <summary>
    /// ClassInterfaceType.None stops interop from generating a class interface, so COM clients
    /// reach this type only through the interfaces it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _ITPhotoPlayerEvents_SinkHelper : TALKPHOTOLib._ITPhotoPlayerEvents
    {
        /// <summary>
        /// The constructor sets this to zero, and no method in this class reads it or changes it
        /// afterwards.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Each of the delegate fields that follow backs the event method of the same name below.
        /// Assigning a field with = replaces any handler it held before, and leaving it null turns
        /// that event into a no-op.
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

        /// <summary>
        /// Every event method follows this pattern: null check, then a direct call. An exception
        /// thrown by the handler propagates to whoever raised the event.
        /// </summary>
        public void MouseLeave()
        {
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
        /// All four arguments are forwarded in their original order, and szWord is passed on even
        /// when it is null or empty.
        /// </summary>
        public void WordPosition(int nFlag, int nPos, string szWord, int nSize)
        {
            if (m_WordPositionDelegate != null)
            {
                m_WordPositionDelegate(nFlag, nPos, szWord, nSize);
            }
        }

        /// <summary>
        /// MouseUp, MouseMove and MouseDown share one signature: two short values followed by two
        /// int coordinates, all forwarded untouched.
        /// </summary>
        public void MouseUp(short Button, short Shift, int posX, int posY)
        {
            if (m_MouseUpDelegate != null)
            {
                m_MouseUpDelegate(Button, Shift, posX, posY);
            }
        }

        public void MouseMove(short Button, short Shift, int posX, int posY)
        {
            if (m_MouseMoveDelegate != null)
            {
                m_MouseMoveDelegate(Button, Shift, posX, posY);
            }
        }

        public void MouseDown(short Button, short Shift, int posX, int posY)
        {
            if (m_MouseDownDelegate != null)
            {
                m_MouseDownDelegate(Button, Shift, posX, posY);
            }
        }

        /// <summary>
        /// KeyUp and KeyDown forward a pair of shorts, whereas KeyPress forwards a single short.
        /// </summary>
        public void KeyUp(short keycode, short shiftcode)
        {
            if (m_KeyUpDelegate != null)
            {
                m_KeyUpDelegate(keycode, shiftcode);
            }
        }

        public void KeyPress(short key)
        {
            if (m_KeyPressDelegate != null)
            {
                m_KeyPressDelegate(key);
            }
        }

        public void KeyDown(short keycode, short shiftcode)
        {
            if (m_KeyDownDelegate != null)
            {
                m_KeyDownDelegate(keycode, shiftcode);
            }
        }

        /// <summary>
        /// DblClick carries two int coordinates, while Click below carries no arguments at all.
        /// </summary>
        public void DblClick(int nPosX, int nPosY)
        {
            if (m_DblClickDelegate != null)
            {
                m_DblClickDelegate(nPosX, nPosY);
            }
        }

        public void Click()
        {
            if (m_ClickDelegate != null)
            {
                m_ClickDelegate();
            }
        }

        /// <summary>
        /// StartPlay, Pause and Stop each pass their single int straight through with no range
        /// check.
        /// </summary>
        public void StartPlay(int nWords)
        {
            if (m_StartPlayDelegate != null)
            {
                m_StartPlayDelegate(nWords);
            }
        }

        /// <summary>
        /// TpsChange and TjmChange forward their string without validating or copying it.
        /// </summary>
        public void TpsChange(string szName)
        {
            if (m_TpsChangeDelegate != null)
            {
                m_TpsChangeDelegate(szName);
            }
        }

        public void TjmChange(string szName)
        {
            if (m_TjmChangeDelegate != null)
            {
                m_TjmChangeDelegate(szName);
            }
        }

        public void TextChange()
        {
            if (m_TextChangeDelegate != null)
            {
                m_TextChangeDelegate();
            }
        }

        public void Pause(int nWords)
        {
            if (m_PauseDelegate != null)
            {
                m_PauseDelegate(nWords);
            }
        }

        public void Stop(int nWords)
        {
            if (m_StopDelegate != null)
            {
                m_StopDelegate(nWords);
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
        /// The explicit null assignments only restate the default values, so a fresh sink ignores
        /// every event until callers assign the fields.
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
