/*
 * Wraps a COM radio player coclass whose extern InternalCall methods are forwarded by the runtime
 * to the COM object, which holds all state, since the class declares no fields. Callers register
 * events or windows, drive playback with Play and Stop, and poll status and state through out
 * parameters. StateChange events from the object reach managed handlers through
 * _IRadioPlayerEvents_Event, wired up by the ComSourceInterfaces attribute. The class also
 * implements IRadioServer, adding BindToRadio, IsRadioExists and LaunchStandardUrl.
 */
namespace MediaPlayer {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("9C2263B0-3E3C-11D2-9BD3-204C4F4F5020")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("MediaPlayer._IRadioPlayerEvents\0\0")]
    [ComImport()]
    public class RadioPlayerClass : IRadioPlayer, RadioPlayer, _IRadioPlayerEvents_Event, IRadioServer {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x11)]
        public virtual extern void BindRadioMemory();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x12)]
        public virtual extern void ReleaseRadio();
        
        /// <summary>
        /// Returns an int handle for the registration; Unregister takes an int of the same type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern int RegisterEvent([MarshalAs(UnmanagedType.BStr)] [In()] string bszEvent);
        
        /// <summary>
        /// hwnd is a 32-bit int, and the message and code set are unsigned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern int RegisterWindow([In()] int hwnd, [In()] uint dwMessage, [In()] uint dwCodeSet);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSection();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern void Unregister([In()] int lRegister);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(20)]
        public virtual extern int GetInstanceCount();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void Play();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern void Stop();
        
        /// <summary>
        /// Fills ten out parameters in one call, with three ints first and then seven BSTR strings;
        /// mute and play come back as ints, not bools, so callers compare them to zero.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern void GetStatus([Out()] out int plVolume, [Out()] out int pfMute, [Out()] out int pfPlay, [MarshalAs(UnmanagedType.BStr)] [Out()] out string pbstrError, [MarshalAs(UnmanagedType.BStr)] [Out()] out string pbstrTitle, [MarshalAs(UnmanagedType.BStr)] [Out()] out string pbstrAuthor, [MarshalAs(UnmanagedType.BStr)] [Out()] out string pbstrCopyright, [MarshalAs(UnmanagedType.BStr)] [Out()] out string pbstrStationURL, [MarshalAs(UnmanagedType.BStr)] [Out()] out string pbstrPackageDescr, [MarshalAs(UnmanagedType.BStr)] [Out()] out string pbstrSongTitle);
        
        /// <summary>
        /// All four state values come back as ints through out parameters, including the buffering
        /// flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x13)]
        public virtual extern void GetState([Out()] out int plOpenState, [Out()] out int pfBuffering, [Out()] out int plBufferingPercent, [Out()] out int plQuality);
        
        /// <summary>
        /// The result is marshaled as a COM interface pointer and typed as IRadioPlayer, so callers
        /// get another radio player proxy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRadioPlayer BindToRadio([MarshalAs(UnmanagedType.BStr)] [In()] string wszRadio);
        
        /// <summary>
        /// Returns nothing, so the only outcome a caller sees is whether the call throws from a
        /// failing HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsRadioExists([MarshalAs(UnmanagedType.BStr)] [In()] string wszRadio);
        
        /// <summary>
        /// pBrowser crosses as a raw IUnknown, so any COM object can be passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void LaunchStandardUrl([MarshalAs(UnmanagedType.BStr)] [In()] string bszUrl, [MarshalAs(UnmanagedType.IUnknown)] [In()] object pBrowser);
    }
}
