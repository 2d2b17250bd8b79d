/*
 * Exposes a COM media player coclass to managed code as a class whose members are all extern
 * InternalCall stubs, so the runtime forwards each call to the underlying COM object and no C#
 * body ever runs. Playback control, marker, codec, stream and playlist-entry queries all go
 * through that object, which holds all state, since the class declares no fields. Events raised by
 * the object reach managed handlers through the event interface the class implements. A failing
 * HRESULT from any call surfaces as a managed exception.
 */
namespace MediaPlayer {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Using new on this class asks COM to create the coclass identified by the Guid below.
    /// ClassInterfaceType.None means no class interface is generated, so callers use the
    /// implemented interfaces. The ComSourceInterfaces string names the event source interface and
    /// ends in two nulls, which terminate that attribute's list.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("22D6F312-B0F6-11D0-94AB-0080C74C7E95")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("MediaPlayer._MediaPlayerEvents\0\0")]
    [ComImport()]
    public class MediaPlayerClass : IMediaPlayer2, MediaPlayer, _MediaPlayerEvents_Event, IMediaBindStream {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7d1)]
        public virtual extern void Play();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7d3)]
        public virtual extern void Stop();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7d2)]
        public virtual extern void Pause();
        
        /// <summary>
        /// GetMarkerTime and GetMarkerName share the MarkerNum index; it is passed through
        /// unchecked, so any range check happens inside the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7d4)]
        public virtual extern double GetMarkerTime([In()] int MarkerNum);
        
        /// <summary>
        /// BStr marshaling converts the returned COM string into a managed string; every BStr
        /// return and parameter in this class works the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7d5)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMarkerName([In()] int MarkerNum);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-552)]
        public virtual extern void AboutBox();
        
        /// <summary>
        /// GetCodecInstalled, GetCodecDescription and GetCodecURL all take the same CodecNum index,
        /// which is not checked on the managed side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7d7)]
        public virtual extern bool GetCodecInstalled([In()] int CodecNum);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7d8)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetCodecDescription([In()] int CodecNum);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7d9)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetCodecURL([In()] int CodecNum);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7db)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMoreInfoURL([In()] MPMoreInfoType MoreInfoType);
        
        /// <summary>
        /// The kind of information wanted is chosen by an MPMediaInfoType value, which crosses COM
        /// as its integer value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7e0)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMediaInfoString([In()] MPMediaInfoType MediaInfoType);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7d6)]
        public virtual extern void Cancel();
        
        /// <summary>
        /// bstrFileName is copied into a BSTR for the call; a null string marshals as a null BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7da)]
        public virtual extern void Open([MarshalAs(UnmanagedType.BStr)] [In()] string bstrFileName);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x35)]
        public virtual extern bool IsSoundCardEnabled();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7e7)]
        public virtual extern void Next();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7e6)]
        public virtual extern void Previous();
        
        /// <summary>
        /// StreamSelect, GetStreamName, GetStreamGroup and GetStreamSelected all index streams by
        /// the same int StreamNum, with no range check on the managed side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7df)]
        public virtual extern void StreamSelect([In()] int StreamNum);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7e8)]
        public virtual extern void FastForward();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7e9)]
        public virtual extern void FastReverse();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7e3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetStreamName([In()] int StreamNum);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7e4)]
        public virtual extern int GetStreamGroup([In()] int StreamNum);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7e5)]
        public virtual extern bool GetStreamSelected([In()] int StreamNum);
        
        /// <summary>
        /// EntryNum picks the playlist entry and bstrParameterName the parameter to read; both are
        /// input only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7ec)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMediaParameter([In()] int EntryNum, [MarshalAs(UnmanagedType.BStr)] [In()] string bstrParameterName);
        
        /// <summary>
        /// Unlike GetMediaParameter, this takes a positional Index instead of a name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7ed)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMediaParameterName([In()] int EntryNum, [In()] int Index);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7ef)]
        public virtual extern int GetCurrentEntry();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7f0)]
        public virtual extern void SetCurrentEntry([In()] int EntryNumber);
        
        /// <summary>
        /// The dialog is picked by an MPShowDialogConstants value, passed as its integer value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x7f1)]
        public virtual extern void ShowDialog([In()] MPShowDialogConstants mpDialogIndex);
        
        /// <summary>
        /// Unlike every other member here, LoadMoniker carries no DispId; both of its strings are
        /// passed in as BSTRs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void LoadMoniker([MarshalAs(UnmanagedType.BStr)] [In()] string bszTransferContext, [MarshalAs(UnmanagedType.BStr)] [In()] string bszUrl);
    }
}
