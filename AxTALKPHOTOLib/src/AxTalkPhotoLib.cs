/*
 * Defines plain data classes, each carrying the arguments of one player notification, plus one
 * delegate type per class whose handlers receive a sender object and an instance of that class.
 * Every class only copies its constructor parameters into public fields of the same name, so no
 * class checks its input or keeps shared state. The delegate signature ties each notification to
 * exactly one argument type, so a handler is chosen by the class it accepts.
 */
using System;
using System.Windows.Forms;

namespace AxTALKPHOTOLib
{
    public class _ITPhotoPlayerEvents_WordPositionEvent
    {
        public System.Int32 nFlag;

        public System.Int32 nPos;

        public System.String szWord;

        public System.Int32 nSize;

        /// <summary>
        /// The constructor stores szWord as passed, with no null check, so handlers reading it
        /// should allow for a null string.
        /// </summary>
        public _ITPhotoPlayerEvents_WordPositionEvent(System.Int32 nFlag, System.Int32 nPos, System.String szWord, System.Int32 nSize)
        {
            this.nFlag = nFlag;
            this.nPos = nPos;
            this.szWord = szWord;
            this.nSize = nSize;
        }

    }

    /// <summary>
    /// MouseUp, MouseMove and MouseDown have identical fields but are separate types, so an
    /// instance of one cannot be passed where another is expected, and a handler for one mouse
    /// notification cannot be attached to another's delegate.
    /// </summary>
    public class _ITPhotoPlayerEvents_MouseUpEvent
    {
        public System.Int16 button;

        public System.Int16 shift;

        public System.Int32 posX;

        public System.Int32 posY;

        /// <summary>
        /// Button and shift are 16-bit while the positions are 32-bit; the constructor converts
        /// nothing, so values reach handlers exactly as the caller supplied them.
        /// </summary>
        public _ITPhotoPlayerEvents_MouseUpEvent(System.Int16 button, System.Int16 shift, System.Int32 posX, System.Int32 posY)
        {
            this.button = button;
            this.shift = shift;
            this.posX = posX;
            this.posY = posY;
        }

    }

    public class _ITPhotoPlayerEvents_MouseMoveEvent
    {
        public System.Int16 button;

        public System.Int16 shift;

        public System.Int32 posX;

        public System.Int32 posY;

        public _ITPhotoPlayerEvents_MouseMoveEvent(System.Int16 button, System.Int16 shift, System.Int32 posX, System.Int32 posY)
        {
            this.button = button;
            this.shift = shift;
            this.posX = posX;
            this.posY = posY;
        }

    }

    public class _ITPhotoPlayerEvents_MouseDownEvent
    {
        public System.Int16 button;

        public System.Int16 shift;

        public System.Int32 posX;

        public System.Int32 posY;

        public _ITPhotoPlayerEvents_MouseDownEvent(System.Int16 button, System.Int16 shift, System.Int32 posX, System.Int32 posY)
        {
            this.button = button;
            this.shift = shift;
            this.posX = posX;
            this.posY = posY;
        }

    }

    /// <summary>
    /// KeyUp and KeyDown share the keycode and shiftcode pair, while KeyPress below carries a
    /// single key value and no shift state.
    /// </summary>
    public class _ITPhotoPlayerEvents_KeyUpEvent
    {
        public System.Int16 keycode;

        public System.Int16 shiftcode;

        public _ITPhotoPlayerEvents_KeyUpEvent(System.Int16 keycode, System.Int16 shiftcode)
        {
            this.keycode = keycode;
            this.shiftcode = shiftcode;
        }

    }

    public class _ITPhotoPlayerEvents_KeyPressEvent
    {
        public System.Int16 key;

        public _ITPhotoPlayerEvents_KeyPressEvent(System.Int16 key)
        {
            this.key = key;
        }

    }

    public class _ITPhotoPlayerEvents_KeyDownEvent
    {
        public System.Int16 keycode;

        public System.Int16 shiftcode;

        public _ITPhotoPlayerEvents_KeyDownEvent(System.Int16 keycode, System.Int16 shiftcode)
        {
            this.keycode = keycode;
            this.shiftcode = shiftcode;
        }

    }

    /// <summary>
    /// Unlike the mouse classes, this carries only the two coordinates, with no button or shift
    /// value.
    /// </summary>
    public class _ITPhotoPlayerEvents_DblClickEvent
    {
        public System.Int32 nPosX;

        public System.Int32 nPosY;

        public _ITPhotoPlayerEvents_DblClickEvent(System.Int32 nPosX, System.Int32 nPosY)
        {
            this.nPosX = nPosX;
            this.nPosY = nPosY;
        }

    }

    /// <summary>
    /// StartPlay, Pause and Stop each carry a single nWords count, yet stay distinct types so their
    /// handlers cannot be mixed.
    /// </summary>
    public class _ITPhotoPlayerEvents_StartPlayEvent
    {
        public System.Int32 nWords;

        public _ITPhotoPlayerEvents_StartPlayEvent(System.Int32 nWords)
        {
            this.nWords = nWords;
        }

    }

    /// <summary>
    /// TpsChange and TjmChange each carry one name string, stored unchecked in the same way as
    /// szWord.
    /// </summary>
    public class _ITPhotoPlayerEvents_TpsChangeEvent
    {
        public System.String szName;

        public _ITPhotoPlayerEvents_TpsChangeEvent(System.String szName)
        {
            this.szName = szName;
        }

    }

    public class _ITPhotoPlayerEvents_TjmChangeEvent
    {
        public System.String szName;

        public _ITPhotoPlayerEvents_TjmChangeEvent(System.String szName)
        {
            this.szName = szName;
        }

    }

    public class _ITPhotoPlayerEvents_PauseEvent
    {
        public System.Int32 nWords;

        public _ITPhotoPlayerEvents_PauseEvent(System.Int32 nWords)
        {
            this.nWords = nWords;
        }

    }

    public class _ITPhotoPlayerEvents_StopEvent
    {
        public System.Int32 nWords;

        public _ITPhotoPlayerEvents_StopEvent(System.Int32 nWords)
        {
            this.nWords = nWords;
        }

    }

    // Source interface event delegates
    public delegate void _ITPhotoPlayerEvents_DblClickEventHandler(object sender, _ITPhotoPlayerEvents_DblClickEvent e);

    /// <summary>
    /// Each delegate fixes the argument class its handlers accept, so subscribing a handler with
    /// the wrong argument type fails at compile time.
    /// </summary>
    public delegate void _ITPhotoPlayerEvents_KeyDownEventHandler(object sender, _ITPhotoPlayerEvents_KeyDownEvent e);

    public delegate void _ITPhotoPlayerEvents_KeyPressEventHandler(object sender, _ITPhotoPlayerEvents_KeyPressEvent e);

    public delegate void _ITPhotoPlayerEvents_KeyUpEventHandler(object sender, _ITPhotoPlayerEvents_KeyUpEvent e);

    public delegate void _ITPhotoPlayerEvents_MouseDownEventHandler(object sender, _ITPhotoPlayerEvents_MouseDownEvent e);

    public delegate void _ITPhotoPlayerEvents_MouseMoveEventHandler(object sender, _ITPhotoPlayerEvents_MouseMoveEvent e);

    public delegate void _ITPhotoPlayerEvents_MouseUpEventHandler(object sender, _ITPhotoPlayerEvents_MouseUpEvent e);

    public delegate void _ITPhotoPlayerEvents_PauseEventHandler(object sender, _ITPhotoPlayerEvents_PauseEvent e);

    public delegate void _ITPhotoPlayerEvents_StartPlayEventHandler(object sender, _ITPhotoPlayerEvents_StartPlayEvent e);

    public delegate void _ITPhotoPlayerEvents_StopEventHandler(object sender, _ITPhotoPlayerEvents_StopEvent e);

    public delegate void _ITPhotoPlayerEvents_TjmChangeEventHandler(object sender, _ITPhotoPlayerEvents_TjmChangeEvent e);

    public delegate void _ITPhotoPlayerEvents_TpsChangeEventHandler(object sender, _ITPhotoPlayerEvents_TpsChangeEvent e);

    /// <summary>
    /// All fields are public and writable, and a multicast delegate passes the same argument
    /// instance to every subscribed handler in turn, so a field changed by one handler is seen by
    /// the handlers after it.
    /// </summary>
    public delegate void _ITPhotoPlayerEvents_WordPositionEventHandler(object sender, _ITPhotoPlayerEvents_WordPositionEvent e);
}
