/*
 * Declares the managed COM interop types for a media player component. Event providers wrap a
 * connection point container. The first handler added looks up the connection point, and each
 * handler then gets its own sink, advised and tracked by cookie. Sinks receive COM callbacks and
 * pass them to the stored delegate. The coclass wrappers and interfaces hold only extern
 * InternalCall members, so every call goes straight through the runtime's COM binding.
 * IMediaPlayer2 redeclares the IMediaPlayer members with new so its layout repeats the base
 * interface before adding its own methods.
 */
namespace MediaPlayer
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// With ClassInterfaceType.None, COM sees only the implemented event interface. No automatic
    /// class interface is generated for this sink.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _IAsyncPProtEvents_SinkHelper : _IAsyncPProtEvents
    {
        /// <summary>
        /// Holds the cookie that Advise returns, so the sink can later be found and unadvised.
        /// </summary>
        public int m_dwCookie = 0;

        internal _IAsyncPProtEvents_SinkHelper()
        {
        }
    }

    sealed internal partial class _IAsyncPProtEvents_EventProvider : _IAsyncPProtEvents_Event, System.IDisposable
    {
        /// <summary>
        /// Set once by the constructor's cast. The cast throws if the supplied object does not
        /// implement the container interface.
        /// </summary>
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        UCOMIConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Resolves the connection point on first use and starts an empty sink list. Callers check
        /// m_ConnectionPoint for null before calling it.
        /// </summary>
        private void Init()
        {
            UCOMIConnectionPoint tmp = null;
            // These 16 bytes form the identifier passed to FindConnectionPoint. They are used
            // exactly as given.
            System.Guid guid = new System.Guid(new byte[] { 60, 170, 162, 61, 150, 61, 210, 17, 155, 210, 32, 76, 79, 79, 80, 32 });
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out tmp);
            m_ConnectionPoint = tmp;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Stores only the container. No COM lookup happens here, so building a provider never
        /// touches the connection point.
        /// </summary>
        public _IAsyncPProtEvents_EventProvider(object container)
        {
            m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
        }
        /// <summary>
        /// Runs Finalize directly, then SuppressFinalize stops the garbage collector from running
        /// the same cleanup a second time.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }
    }

    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _IRadioPlayerEvents_SinkHelper : _IRadioPlayerEvents
    {
        /// <summary>
        /// Stays null until the provider's add accessor assigns it. Until then StateChange calls
        /// are ignored.
        /// </summary>
        public _IRadioPlayerEvents_StateChangeEventHandler m_StateChangeDelegate = null;
        public int m_dwCookie = 0;

        /// <summary>
        /// Called by the COM source. It forwards all four arguments unchanged to the one delegate
        /// this sink holds.
        /// </summary>
        public void StateChange(string bstrState, bool bValidState, int nState, bool bOldState)
        {
            // The null check drops any callback that arrives after Advise but before the delegate
            // is stored.
            if (m_StateChangeDelegate != null)
                m_StateChangeDelegate(bstrState,bValidState,nState,bOldState);
        }

        /// <summary>
        /// The constructor is internal, so sinks can only be created inside this assembly, by the
        /// event provider.
        /// </summary>
        internal _IRadioPlayerEvents_SinkHelper()
        {
        }
    }

    sealed internal partial class _IRadioPlayerEvents_EventProvider : _IRadioPlayerEvents_Event, System.IDisposable
    {
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        UCOMIConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Resolves the state-change connection point lazily. It runs again after the last handler
        /// has been removed, because removal nulls both fields.
        /// </summary>
        private void Init()
        {
            UCOMIConnectionPoint tmp = null;
            // These 16 bytes are the interface identifier handed to FindConnectionPoint, used as
            // given.
            System.Guid guid = new System.Guid(new byte[] { 177, 99, 34, 156, 60, 62, 210, 17, 155, 211, 32, 76, 79, 79, 80, 32 });
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out tmp);
            m_ConnectionPoint = tmp;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Each add creates a separate sink with its own Advise. Two handlers therefore mean two
        /// COM subscriptions, and adding the same delegate twice produces two sinks.
        /// </summary>
        public event _IRadioPlayerEvents_StateChangeEventHandler StateChange
        {
            add
            {
                // Locking the provider serializes add and remove, so the sink list and the
                // connection point field always change together.
                lock (this)
                {
                    // This check covers both the first subscription and any subscription made
                    // after the connection point was released.
                    if (m_ConnectionPoint == null)
                        Init();
                    _IRadioPlayerEvents_SinkHelper sink = new _IRadioPlayerEvents_SinkHelper();
                    int cookie = 0;
                    // Advise runs before the delegate is assigned. Events raised in that gap reach
                    // a sink whose delegate is still null, and the sink drops them.
                    m_ConnectionPoint.Advise(sink, out cookie);
                    sink.m_dwCookie = cookie;
                    sink.m_StateChangeDelegate = value;
                    // The list keeps the sink reachable, so the garbage collector cannot reclaim
                    // it while COM still holds it as a subscriber.
                    m_aEventSinkHelpers.Add(sink);
                }
            }
            remove
            {
                lock (this)
                {
                    int index, cnt;

                    // The count is captured before the loop. This is sound only because the loop
                    // breaks right after the single RemoveAt.
                    cnt = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                    for (index = 0; index < cnt; index++)
                    {
                        _IRadioPlayerEvents_SinkHelper sink = (_IRadioPlayerEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // Delegate Equals compares target and method, and only the first match is
                        // removed. A delegate added twice needs two removes.
                        if (sink.m_StateChangeDelegate != null && sink.m_StateChangeDelegate.Equals(value))
                        {
                            // The sink is taken out of the list before Unadvise. Its cookie is
                            // still readable from the local variable.
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            // cnt is the count before removal, so 1 means the list is now empty.
                            // Example: add A, then B, so the count is 2. Removing A sees cnt 2 and
                            // keeps the connection point. Removing B sees cnt 1 and releases it.
                            if (cnt == 1)
                            {
                                // Releasing and nulling the connection point makes the next add
                                // call Init and look it up again.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Only records the container. The connection point lookup waits until the first handler is
        /// added.
        /// </summary>
        public _IRadioPlayerEvents_EventProvider(object container)
        {
            m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
        }
        /// <summary>
        /// Calls Finalize directly, then suppresses the garbage collector's finalizer call so
        /// cleanup runs only once.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// A sink for the view event interface. It carries only a cookie field and no handler
    /// delegates.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _IRadioViewEvents_SinkHelper : _IRadioViewEvents
    {
        public int m_dwCookie = 0;

        internal _IRadioViewEvents_SinkHelper()
        {
        }
    }

    sealed internal partial class _IRadioViewEvents_EventProvider : _IRadioViewEvents_Event, System.IDisposable
    {
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        UCOMIConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Same lazy lookup as the other providers, using this interface's own identifier bytes.
        /// </summary>
        private void Init()
        {
            UCOMIConnectionPoint tmp = null;
            // These 16 bytes are passed unchanged as the interface identifier.
            System.Guid guid = new System.Guid(new byte[] { 246, 77, 123, 132, 97, 75, 210, 17, 155, 219, 32, 76, 79, 79, 80, 32 });
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out tmp);
            m_ConnectionPoint = tmp;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Stores the container for the lazy lookup in Init.
        /// </summary>
        public _IRadioViewEvents_EventProvider(object container)
        {
            m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
        }
        /// <summary>
        /// Calls Finalize directly and then suppresses finalization, so the cleanup cannot run
        /// twice.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// The values start at 2 and go to the COM side as their numbers, so renumbering a member
    /// changes which menu is requested.
    /// </summary>
    public enum DVDMenuIDConstants
    {
        dvdMenu_Title = 2,
        dvdMenu_Root = 3,
        dvdMenu_Subpicture = 4,
        dvdMenu_Audio = 5,
        dvdMenu_Angle = 6,
        dvdMenu_Chapter = 7,
    }

    /// <summary>
    /// The ComSourceInterfaces string names the event interface, and the double null ends the list.
    /// Because of ComImport and the Guid, new creates the COM object by class identifier.
    /// </summary>
    [ComSourceInterfaces("MediaPlayer._IDirectContainerEvents\0\0")]
    [Guid("39A2C2A9-4778-11D2-9BDB-204C4F4F5020")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class DirectContainerClass : IDirectContainer, DirectContainer, _IDirectContainerEvents_Event
    {
        #region IDirectContainer Members

        /// <summary>
        /// ppunk is passed by reference and receives the IUnknown of the created control. bszClsid
        /// travels as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CreateControl([MarshalAs(UnmanagedType.BStr)] string bszClsid, uint dwClsContext, [MarshalAs(UnmanagedType.IUnknown)] ref object ppunk, uint dwWindowStyle);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetServiceProvider([MarshalAs(UnmanagedType.Interface)] IServiceProvider pspSet);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetIInputObjectSite([MarshalAs(UnmanagedType.IUnknown)] object pios);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ShowControl();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void HideControl();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsControlCreated();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DestroyControl();

        #endregion
    }

    /// <summary>
    /// Creatable coclass for the view control, bound to its class identifier. Every method body
    /// comes from the COM object.
    /// </summary>
    [Guid("39A2C2A6-4778-11D2-9BDB-204C4F4F5020")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComSourceInterfaces("MediaPlayer._IDirectControlEvents\0\0")]
    [ComImport()]
    public class DirectControlClass : IDirectControl, DirectControl, _IDirectControlEvents_Event
    {
        #region IDirectControl Members

        /// <summary>
        /// The DispId matches the one on IDirectControl, so early-bound and late-bound calls reach
        /// the same method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743808)]
        public virtual extern void CreateView([MarshalAs(UnmanagedType.BStr)] string bszClsid);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743809)]
        public virtual extern void DestroyAllViews();

        #endregion
    }

    /// <summary>
    /// A dual interface: early binding uses the declaration order, and late binding uses the
    /// DispIds.
    /// </summary>
    [Guid("39A2C2A5-4778-11D2-9BDB-204C4F4F5020")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport()]
    public interface IDirectControl
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743808)]
        void CreateView([MarshalAs(UnmanagedType.BStr)] string bszClsid);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743809)]
        void DestroyAllViews();
    }

    /// <summary>
    /// This interface derives only from IUnknown and has no DispIds, so the method order must match
    /// the native vtable exactly.
    /// </summary>
    [Guid("39A2C2A8-4778-11D2-9BDB-204C4F4F5020")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [ComImport()]
    public interface IDirectContainer
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CreateControl([MarshalAs(UnmanagedType.BStr)] string bszClsid, uint dwClsContext, [MarshalAs(UnmanagedType.IUnknown)] ref object ppunk, uint dwWindowStyle);

        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetServiceProvider([MarshalAs(UnmanagedType.Interface)] IServiceProvider pspSet);

        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetIInputObjectSite([MarshalAs(UnmanagedType.IUnknown)] object pios);

        [MethodImpl(MethodImplOptions.InternalCall)]
        void ShowControl();

        [MethodImpl(MethodImplOptions.InternalCall)]
        void HideControl();

        [MethodImpl(MethodImplOptions.InternalCall)]
        void IsControlCreated();

        [MethodImpl(MethodImplOptions.InternalCall)]
        void DestroyControl();
    }

    /// <summary>
    /// A dual interface. DispId -552 on AboutBox is the standard about-box dispatch identifier, and
    /// the others are specific to this component.
    /// </summary>
    [Guid("22D6F311-B0F6-11D0-94AB-0080C74C7E95")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport()]
    public interface IMediaPlayer
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2001)]
        void Play();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2003)]
        void Stop();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2002)]
        void Pause();

        /// <summary>
        /// A marker is selected by MarkerNum. GetMarkerName takes the same index, so a time and a
        /// name can be paired.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2004)]
        double GetMarkerTime([In()] int MarkerNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2005)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetMarkerName([In()] int MarkerNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-552)]
        void AboutBox();

        /// <summary>
        /// CodecNum selects the codec for this call and for GetCodecDescription and GetCodecURL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2007)]
        bool GetCodecInstalled([In()] int CodecNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2008)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCodecDescription([In()] int CodecNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2009)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCodecURL([In()] int CodecNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2011)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetMoreInfoURL([In()] MPMoreInfoType MoreInfoType);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2016)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetMediaInfoString([In()] MPMediaInfoType MediaInfoType);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2006)]
        void Cancel();

        /// <summary>
        /// The file name is marshaled as a BSTR input and is not written back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2010)]
        void Open([In()] [MarshalAs(UnmanagedType.BStr)] string bstrFileName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(53)]
        bool IsSoundCardEnabled();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2023)]
        void Next();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2022)]
        void Previous();

        /// <summary>
        /// StreamNum is the same index used by GetStreamName, GetStreamGroup and GetStreamSelected.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2015)]
        void StreamSelect([In()] int StreamNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2024)]
        void FastForward();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2025)]
        void FastReverse();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2019)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetStreamName([In()] int StreamNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2020)]
        int GetStreamGroup([In()] int StreamNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2021)]
        bool GetStreamSelected([In()] int StreamNum);
    }

    /// <summary>
    /// A dual interface with one method. Both strings are BSTR inputs.
    /// </summary>
    [Guid("920F0DE3-91C5-11D2-828F-00C04FC99D4E")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport()]
    public interface IMediaBindStream
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8004)]
        void LoadMoniker([In()] [MarshalAs(UnmanagedType.BStr)] string bszTransferContext, [In()] [MarshalAs(UnmanagedType.BStr)] string bszUrl);
    }

    /// <summary>
    /// Because it inherits IMediaPlayer, every base member is redeclared with new in the same
    /// order, so the dual layout places the new methods after them.
    /// </summary>
    [Guid("20D4F5E0-5475-11D2-9774-0000F80855E6")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport()]
    public interface IMediaPlayer2 : IMediaPlayer
    {
        #region IMediaPlayer Members

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2001)]
        new void Play();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2003)]
        new void Stop();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2002)]
        new void Pause();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2004)]
        new double GetMarkerTime([In()] int MarkerNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(2005)]
        new string GetMarkerName([In()] int MarkerNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-552)]
        new void AboutBox();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2007)]
        new bool GetCodecInstalled([In()] int CodecNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(2008)]
        new string GetCodecDescription([In()] int CodecNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(2009)]
        new string GetCodecURL([In()] int CodecNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(2011)]
        new string GetMoreInfoURL([In()] MPMoreInfoType MoreInfoType);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(2016)]
        new string GetMediaInfoString([In()] MPMediaInfoType MediaInfoType);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2006)]
        new void Cancel();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2010)]
        new void Open([In()][MarshalAs(UnmanagedType.BStr)] string bstrFileName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(53)]
        new bool IsSoundCardEnabled();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2023)]
        new void Next();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2022)]
        new void Previous();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2015)]
        new void StreamSelect([In()] int StreamNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2024)]
        new void FastForward();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2025)]
        new void FastReverse();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(2019)]
        new string GetStreamName([In()] int StreamNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2020)]
        new int GetStreamGroup([In()] int StreamNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2021)]
        new bool GetStreamSelected([In()] int StreamNum);

        #endregion

        /// <summary>
        /// Reads a named parameter for the entry numbered EntryNum.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(2028)]
        string GetMediaParameter([In()] int EntryNum, [In()] [MarshalAs(UnmanagedType.BStr)] string bstrParameterName);

        /// <summary>
        /// Enumerates parameter names by Index for one entry. Each name can then be passed to
        /// GetMediaParameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(2029)]
        string GetMediaParameterName([In()] int EntryNum, [In()] int Index);

        /// <summary>
        /// Returns the entry number that SetCurrentEntry accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2031)]
        int GetCurrentEntry();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2032)]
        void SetCurrentEntry([In()] int EntryNumber);

        /// <summary>
        /// The dialog is chosen by an MPShowDialogConstants value, which is sent as its number.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2033)]
        void ShowDialog([In()] MPShowDialogConstants mpDialogIndex);
    }
}
