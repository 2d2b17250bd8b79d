/*
 * Declares the dispatch-only radio player event interface and a matching delegate type that
 * managed code uses as its event handler signature.
 */
namespace MediaPlayer {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// InterfaceIsIDispatch means calls reach StateChange only through IDispatch by its DispId, not
    /// through a vtable.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [Guid("9C2263B1-3E3C-11D2-9BD3-204C4F4F5020")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport()]
    public interface _IRadioPlayerEvents {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0xc)]
        void StateChange([MarshalAs(UnmanagedType.BStr)] [In()] string bszUrl, [In()] bool fPlay, [In()] int lVolume, [In()] bool fMute);
    }
    
    /// <summary>
    /// Hidden from COM; its parameters mirror StateChange exactly, so a handler gets the same URL,
    /// play, volume and mute values.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IRadioPlayerEvents_StateChangeEventHandler([MarshalAs(UnmanagedType.BStr)] [In()] string bszUrl, [In()] bool fPlay, [In()] int lVolume, [In()] bool fMute);
}
