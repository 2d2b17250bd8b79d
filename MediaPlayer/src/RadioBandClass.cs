/*
 * Wraps a COM radio band coclass that is created by GUID and implements the radio player event
 * interface itself, so it receives StateChange calls rather than raising them.
 */
namespace MediaPlayer {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("8E718888-423F-11D2-876E-00A0C9082467")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class RadioBandClass : IRadioBand, RadioBand, _IRadioPlayerEvents {
        /// <summary>
        /// Window handles cross this call as 32-bit ints; phwnd is passed by reference, so the COM
        /// object can write a handle back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020000)]
        public virtual extern void Create(ref int phwnd, int hwndParent);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void StateChange([MarshalAs(UnmanagedType.BStr)] [In()] string bszUrl, [In()] bool fPlay, [In()] int lVolume, [In()] bool fMute);
    }
}
