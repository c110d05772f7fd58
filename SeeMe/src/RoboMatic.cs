namespace SeeMe
{
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// The coclass interface: new RoboMatic() creates a RoboMaticClass.
    /// </summary>
    [ComImport()]
    [Guid("4CD0D335-35E9-4380-AB5D-7C351CCA0882")]
    [CoClass(typeof(RoboMaticClass))]
    public interface RoboMatic : _RoboMatic, __RoboMatic_Event
    {
    }
}
