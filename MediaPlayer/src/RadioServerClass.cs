/*
 * Wraps a COM radio server coclass that offers the same radio player methods and DispIds as
 * RadioPlayerClass and adds listener callbacks for a media player. The runtime forwards every
 * extern InternalCall member to the COM object, which holds all state, since the class declares no
 * fields. Callers drive and poll it through IRadioPlayer, while the listener methods deliver play
 * state, buffering, open state, media info, quality and error changes into the object. StateChange
 * events go back out to managed handlers through _IRadioPlayerEvents_Event.
 */
namespace MediaPlayer {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("8E71888A-423F-11D2-876E-00A0C9082467")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("MediaPlayer._IRadioPlayerEvents\0\0")]
    [ComImport()]
    public class RadioServerClass : IRadioPlayer, RadioServer, _IRadioPlayerEvents_Event, IRadioServerControl, IMediaPlayerListener {
        /// <summary>
        /// From here through GetState, members and DispIds match RadioPlayerClass one for one, so
        /// code written against IRadioPlayer works with either class.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x11)]
        public virtual extern void BindRadioMemory();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x12)]
        public virtual extern void ReleaseRadio();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern int RegisterEvent([MarshalAs(UnmanagedType.BStr)] [In()] string bszEvent);
        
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
        /// Same layout as in RadioPlayerClass: three ints, then seven BSTR strings, with mute and
        /// play as ints.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern void GetStatus([Out()] out int plVolume, [Out()] out int pfMute, [Out()] out int pfPlay, [MarshalAs(UnmanagedType.BStr)] [Out()] out string pbstrError, [MarshalAs(UnmanagedType.BStr)] [Out()] out string pbstrTitle, [MarshalAs(UnmanagedType.BStr)] [Out()] out string pbstrAuthor, [MarshalAs(UnmanagedType.BStr)] [Out()] out string pbstrCopyright, [MarshalAs(UnmanagedType.BStr)] [Out()] out string pbstrStationURL, [MarshalAs(UnmanagedType.BStr)] [Out()] out string pbstrPackageDescr, [MarshalAs(UnmanagedType.BStr)] [Out()] out string pbstrSongTitle);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x13)]
        public virtual extern void GetState([Out()] out int plOpenState, [Out()] out int pfBuffering, [Out()] out int plBufferingPercent, [Out()] out int plQuality);
        
        /// <summary>
        /// The listener callbacks from here down carry no DispId; each takes only input values and
        /// returns nothing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void PlayStateChanged([In()] int lNewState);
        
        /// <summary>
        /// fStart is a bool flag, while the buffer percentage arrives separately through
        /// BufferPercent.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Buffering([In()] bool fStart);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void BufferPercent([In()] int lBufferPercent);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void OpenStateChanged([In()] int lOpenState);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void MediaInfoChanged([MarshalAs(UnmanagedType.BStr)] [In()] string bstrShowTitle, [MarshalAs(UnmanagedType.BStr)] [In()] string bstrClipTitle, [MarshalAs(UnmanagedType.BStr)] [In()] string bstrClipAuthor, [MarshalAs(UnmanagedType.BStr)] [In()] string bstrClipCopyright, [MarshalAs(UnmanagedType.BStr)] [In()] string bstrStationURL);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void QualityChanged([In()] int lQuality);
        
        /// <summary>
        /// The error arrives as a single BSTR message, not as a code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Error([MarshalAs(UnmanagedType.BStr)] [In()] string bstrError);
    }
}
