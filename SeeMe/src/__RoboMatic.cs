namespace SeeMe
{
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// The control's event dispinterface; it declares no events. Its Guid is the one the event
    /// provider looks up.
    /// </summary>
    [ComImport()]
    [Guid("35AA01D6-20BB-459B-9F85-75A6E8622722")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface __RoboMatic
    {
    }
}
