/*
 * Interop types that the other files of this library use: coclass, event and
 * sink interfaces, the parameter enums, and the Finalize half of the three event providers.
 * The _Event interfaces stay empty, as the coclasses implement them without declaring events.
 */
namespace MediaPlayer
{
    using System.Runtime.InteropServices;

    [ComImport, Guid("3DA2AA3C-3D96-11D2-9BD2-204C4F4F5020"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _IAsyncPProtEvents { }
    public interface _IAsyncPProtEvents_Event { }
    public interface _IRadioPlayerEvents_Event { }
    [ComImport, Guid("847B4DF6-4B61-11D2-9BDB-204C4F4F5020"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _IRadioViewEvents { }
    public interface _IRadioViewEvents_Event { }
    public interface _IDirectContainerEvents_Event { }
    public interface _IDirectControlEvents_Event { }
    public interface _MediaPlayerEvents_Event { }
    public interface DirectContainer : IDirectContainer { }
    public interface DirectControl : IDirectControl { }
    public interface MediaPlayer : IMediaPlayer2 { }
    public interface IServiceProvider { }
    public interface IRadioBand { }
    public interface RadioBand : IRadioBand { }
    public interface IRadioPlayer { }
    public interface RadioPlayer : IRadioPlayer { }
    public interface IRadioServer { }
    public interface RadioServer : IRadioServer { }
    public interface IRadioServerControl { }
    public interface IMediaPlayerListener { }

    /// <summary>
    /// These enums name no values, so callers cast integers to them, and the number goes to the COM
    /// call unchanged.
    /// </summary>
    public enum MPMoreInfoType { }
    public enum MPMediaInfoType { }
    public enum MPShowDialogConstants { }

    sealed internal partial class _IAsyncPProtEvents_EventProvider
    {
        /// <summary>Unadvises every sink still registered and releases the connection point.</summary>
        void Finalize() { EventProviders.Release(ref m_ConnectionPoint, ref m_aEventSinkHelpers); }
    }

    sealed internal partial class _IRadioPlayerEvents_EventProvider
    {
        void Finalize() { EventProviders.Release(ref m_ConnectionPoint, ref m_aEventSinkHelpers); }
    }

    sealed internal partial class _IRadioViewEvents_EventProvider
    {
        void Finalize() { EventProviders.Release(ref m_ConnectionPoint, ref m_aEventSinkHelpers); }
    }

    /// <summary>
    /// One release routine that the Finalize methods of all three event providers share.
    /// </summary>
    static class EventProviders
    {
#pragma warning disable 618
        /// <summary>
        /// Takes both fields by ref so that the provider's own fields end up null; with sinks
        /// holding cookies 5 and 9, it unadvises 5, then 9, releases the point and nulls both.
        /// </summary>
        internal static void Release(ref UCOMIConnectionPoint point, ref System.Collections.ArrayList sinks)
        {
            // Locks on the type, so a release in any provider waits for a release in any other.
            lock (typeof(EventProviders))
            {
                // The point is null if no handler was ever added, after the last one was removed,
                // or after an earlier release, so a second call does nothing; Init sets the point
                // and the list together, so sinks is not null past this check.
                if (point == null)
                    return;
                // Reads the cookie by reflection because the list holds sinks of different types,
                // and each of them declares a public int field m_dwCookie.
                foreach (object sink in sinks)
                    point.Unadvise((int)sink.GetType().GetField("m_dwCookie").GetValue(sink));
                // ReleaseComObject throws for an object that is not a COM wrapper, so it is called
                // only for one.
                if (Marshal.IsComObject(point))
                    Marshal.ReleaseComObject(point);
                point = null;
                sinks = null;
            }
        }
#pragma warning restore 618
    }
}
