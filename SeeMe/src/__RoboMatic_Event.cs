/*
 * Links the event dispinterface __RoboMatic to its event provider class; RoboMatic extends it.
 */
namespace SeeMe
{
    using System.Runtime.InteropServices;
    
    [ComEventInterface(typeof(__RoboMatic), typeof(__RoboMatic_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface __RoboMatic_Event
    {
    }
}
