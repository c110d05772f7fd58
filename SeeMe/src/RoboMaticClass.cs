/*
 * Declares a COM-imported class whose members have no managed body. Each method and property
 * accessor is extern and marked for runtime implementation, so the runtime forwards calls to the
 * underlying COM object. The dispatch ids match those in _RoboMatic.
 */
namespace SeeMe
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComSourceInterfaces names __RoboMatic as the event interface this class raises.
    /// ClassInterfaceType.None means no class interface is generated, so callers reach members
    /// through the interfaces listed.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FControl)]
    [Guid("025e57da-43ea-4bb1-97c6-206eb6e4f668")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("SeeMe.__RoboMatic\0\0")]
    [ComImport()]
    public class RoboMaticClass : _RoboMatic, RoboMatic, __RoboMatic_Event
    {
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809344)]
        public virtual extern void SpeakRobo();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809345)]
        public virtual extern void loadRobo();
        
        /// <summary>
        /// Late-bound callers find this property by its DispId, so the number must stay equal to
        /// the one in _RoboMatic.
        /// </summary>
        [DispId(1073938432)]
        public virtual extern string RoboName
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }
        
        [DispId(1073938433)]
        public virtual extern string ConvertTTS
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void _RoboMatic._VtblGap7_482();
    }
}
