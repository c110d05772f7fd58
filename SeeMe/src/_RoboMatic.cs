/*
 * Describes the COM interface that RoboMaticClass implements. It is marked dual and dispatchable,
 * so callers can bind either through the vtable or through IDispatch with the listed DispIds. It
 * is also hidden and non-extensible.
 */
namespace SeeMe
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("4CD0D335-35E9-4380-AB5D-7C351CCA0882")]
    public interface _RoboMatic
    {
        /// <summary>
        /// Vtable slots follow declaration order, so this member must stay first and the others
        /// must not be reordered.
        /// </summary>
        [SpecialName]
        void _VtblGap7_482();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809344)]
        void SpeakRobo();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809345)]
        void loadRobo();
        
        [DispId(1073938432)]
        string RoboName
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// Each get and set accessor takes its own vtable slot, in the order written.
        /// </summary>
        [DispId(1073938433)]
        string ConvertTTS
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }
    }
}
