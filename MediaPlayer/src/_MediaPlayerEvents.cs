namespace MediaPlayer {
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// This is the player's dispatch event interface. The player calls into it through
    /// IDispatch::Invoke using the DispId on each member, so the member names and their order carry
    /// no meaning to COM. Each DispId must match the player's type library exactly, or that event
    /// is silently never delivered. The GUID must also stay unchanged, because the connection point
    /// is looked up by this interface ID when the sink is advised.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("2D3A4C40-E711-11D0-94AB-0080C74C7E95")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((System.Int16)(4112)))]
    public interface _MediaPlayerEvents {
        
        /// <summary>
        /// InternalCall with MethodCodeType.Runtime means there is no managed body. The runtime
        /// routes the call through the COM wrapper. PreserveSig stops the runtime from turning a
        /// failing HRESULT into an exception, so a handler failure does not surface as a managed
        /// throw at this boundary.
        /// </summary>
        [DispIdAttribute(1505)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void DVDNotify([System.Runtime.InteropServices.InAttribute()] int EventCode, [System.Runtime.InteropServices.InAttribute()] int EventParam1, [System.Runtime.InteropServices.InAttribute()] int EventParam2);
        
        [DispIdAttribute(3002)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void EndOfStream([System.Runtime.InteropServices.InAttribute()] int Result);
        
        /// <summary>
        /// The negative DispIds -600 through -609 are the standard OLE stock event IDs, shared with
        /// other ActiveX controls. Reusing one of them for a player-specific event would collide
        /// with a stock mouse or key event.
        /// </summary>
        [DispIdAttribute(-602)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void KeyDown([System.Runtime.InteropServices.InAttribute()] short KeyCode, [System.Runtime.InteropServices.InAttribute()] short ShiftState);
        
        [DispIdAttribute(-604)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void KeyUp([System.Runtime.InteropServices.InAttribute()] short KeyCode, [System.Runtime.InteropServices.InAttribute()] short ShiftState);
        
        /// <summary>
        /// KeyPress carries a single 16-bit character code, while KeyDown and KeyUp carry a key
        /// code plus a shift-state mask. One physical key press can raise all three events.
        /// </summary>
        [DispIdAttribute(-603)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void KeyPress([System.Runtime.InteropServices.InAttribute()] short CharacterCode);
        
        /// <summary>
        /// The x and y values are aliased to OLE_XPOS_PIXELS and OLE_YPOS_PIXELS, so they are pixel
        /// coordinates relative to the control, not screen coordinates. Button and ShiftState are
        /// bit masks, and several bits can be set at once.
        /// </summary>
        [DispIdAttribute(-606)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void MouseMove([System.Runtime.InteropServices.InAttribute()] short Button, [System.Runtime.InteropServices.InAttribute()] short ShiftState, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
        
        [DispIdAttribute(-605)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void MouseDown([System.Runtime.InteropServices.InAttribute()] short Button, [System.Runtime.InteropServices.InAttribute()] short ShiftState, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
        
        [DispIdAttribute(-607)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void MouseUp([System.Runtime.InteropServices.InAttribute()] short Button, [System.Runtime.InteropServices.InAttribute()] short ShiftState, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
        
        [DispIdAttribute(-600)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Click([System.Runtime.InteropServices.InAttribute()] short Button, [System.Runtime.InteropServices.InAttribute()] short ShiftState, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
        
        [DispIdAttribute(-601)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void DblClick([System.Runtime.InteropServices.InAttribute()] short Button, [System.Runtime.InteropServices.InAttribute()] short ShiftState, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
        
        /// <summary>
        /// The old and new states are raw integers, not an enum. Comparing them against named
        /// constants has to happen in the handler.
        /// </summary>
        [DispIdAttribute(3011)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void OpenStateChange([System.Runtime.InteropServices.InAttribute()] int OldState, [System.Runtime.InteropServices.InAttribute()] int NewState);
        
        [DispIdAttribute(3012)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void PlayStateChange([System.Runtime.InteropServices.InAttribute()] int OldState, [System.Runtime.InteropServices.InAttribute()] int NewState);
        
        /// <summary>
        /// Both strings arrive as BSTRs owned by the caller and are copied into managed strings for
        /// the duration of the call. A null BSTR reaches the handler as null, so a handler must not
        /// assume non-null text.
        /// </summary>
        [DispIdAttribute(3001)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void ScriptCommand([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string scType, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Param);
        
        /// <summary>
        /// Over IDispatch this flag travels as a VARIANT_BOOL, where -1 means true and 0 means
        /// false. The interop layer converts it, so handlers see an ordinary bool.
        /// </summary>
        [DispIdAttribute(3003)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Buffering([System.Runtime.InteropServices.InAttribute()] bool Start);
        
        /// <summary>
        /// Error and NewStream carry no arguments. Any detail about what happened has to be read
        /// from the player object after the event arrives.
        /// </summary>
        [DispIdAttribute(3010)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Error();
        
        [DispIdAttribute(3006)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void MarkerHit([System.Runtime.InteropServices.InAttribute()] int MarkerNum);
        
        /// <summary>
        /// Description is a caller-owned BSTR like the ScriptCommand strings and may arrive as
        /// null. WarningType and Param are passed through as raw integers with no validation here.
        /// </summary>
        [DispIdAttribute(3009)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Warning([System.Runtime.InteropServices.InAttribute()] int WarningType, [System.Runtime.InteropServices.InAttribute()] int Param, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Description);
        
        [DispIdAttribute(3008)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void NewStream();
        
        [DispIdAttribute(3004)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Disconnect([System.Runtime.InteropServices.InAttribute()] int Result);
        
        /// <summary>
        /// Positions are doubles, and the old and new values arrive together. A backward seek
        /// therefore shows up as newPosition being less than oldPosition.
        /// </summary>
        [DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void PositionChange([System.Runtime.InteropServices.InAttribute()] double oldPosition, [System.Runtime.InteropServices.InAttribute()] double newPosition);
        
        [DispIdAttribute(51)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void DisplayModeChange();
        
        /// <summary>
        /// The ReadyState argument is marshalled as the underlying integer of the enum. A value
        /// outside the declared constants still arrives, as an undefined enum value, rather than
        /// failing.
        /// </summary>
        [DispIdAttribute(-609)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void ReadyStateChange([System.Runtime.InteropServices.InAttribute()] ReadyStateConstants ReadyState);
    }
    
    /// <summary>
    /// Each delegate mirrors one event signature above, parameter for parameter. The event wrapper
    /// forwards the COM call unchanged, so changing a delegate's parameters without changing the
    /// matching interface member breaks that forwarding. ComVisible(false) keeps the delegates out
    /// of any exported type library, because only managed subscribers use them.
    /// </summary>
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_DVDNotifyEventHandler([System.Runtime.InteropServices.InAttribute()] int EventCode, [System.Runtime.InteropServices.InAttribute()] int EventParam1, [System.Runtime.InteropServices.InAttribute()] int EventParam2);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_EndOfStreamEventHandler([System.Runtime.InteropServices.InAttribute()] int Result);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_KeyDownEventHandler([System.Runtime.InteropServices.InAttribute()] short KeyCode, [System.Runtime.InteropServices.InAttribute()] short ShiftState);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_KeyUpEventHandler([System.Runtime.InteropServices.InAttribute()] short KeyCode, [System.Runtime.InteropServices.InAttribute()] short ShiftState);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_KeyPressEventHandler([System.Runtime.InteropServices.InAttribute()] short CharacterCode);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_MouseMoveEventHandler([System.Runtime.InteropServices.InAttribute()] short Button, [System.Runtime.InteropServices.InAttribute()] short ShiftState, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_MouseDownEventHandler([System.Runtime.InteropServices.InAttribute()] short Button, [System.Runtime.InteropServices.InAttribute()] short ShiftState, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_MouseUpEventHandler([System.Runtime.InteropServices.InAttribute()] short Button, [System.Runtime.InteropServices.InAttribute()] short ShiftState, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_ClickEventHandler([System.Runtime.InteropServices.InAttribute()] short Button, [System.Runtime.InteropServices.InAttribute()] short ShiftState, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_DblClickEventHandler([System.Runtime.InteropServices.InAttribute()] short Button, [System.Runtime.InteropServices.InAttribute()] short ShiftState, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_OpenStateChangeEventHandler([System.Runtime.InteropServices.InAttribute()] int OldState, [System.Runtime.InteropServices.InAttribute()] int NewState);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_PlayStateChangeEventHandler([System.Runtime.InteropServices.InAttribute()] int OldState, [System.Runtime.InteropServices.InAttribute()] int NewState);
    
    /// <summary>
    /// The strings are the managed copies made during marshalling and may be null.
    /// </summary>
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_ScriptCommandEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string scType, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Param);
    
    /// <summary>
    /// The bool here is the one already converted from the VARIANT_BOOL sent by the player.
    /// </summary>
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_BufferingEventHandler([System.Runtime.InteropServices.InAttribute()] bool Start);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_ErrorEventHandler();
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_MarkerHitEventHandler([System.Runtime.InteropServices.InAttribute()] int MarkerNum);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_WarningEventHandler([System.Runtime.InteropServices.InAttribute()] int WarningType, [System.Runtime.InteropServices.InAttribute()] int Param, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Description);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_NewStreamEventHandler();
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_DisconnectEventHandler([System.Runtime.InteropServices.InAttribute()] int Result);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_PositionChangeEventHandler([System.Runtime.InteropServices.InAttribute()] double oldPosition, [System.Runtime.InteropServices.InAttribute()] double newPosition);
    
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_DisplayModeChangeEventHandler();
    
    /// <summary>
    /// The delegate takes the same enum type as the interface member, so no cast is needed when
    /// forwarding the value.
    /// </summary>
    [ComVisibleAttribute(false)]
    public delegate void _MediaPlayerEvents_ReadyStateChangeEventHandler([System.Runtime.InteropServices.InAttribute()] ReadyStateConstants ReadyState);
}
