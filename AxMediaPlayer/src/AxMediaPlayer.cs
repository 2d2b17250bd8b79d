/*
 * Wraps a media player COM object, created by ProgId and reached only through late binding, in a
 * Windows Forms control. The constructor creates the object, builds a multicaster that holds this
 * control, and hands it to the object's Advise, so the player can report back from construction
 * onward. Properties and playback methods forward straight to the object, and results are
 * converted at run time. The internal RaiseOn methods each pass a sender and argument to one
 * public event, and only code in this assembly, such as that multicaster, can call them.
 */
using System.Windows.Forms;
using System;
using System.ComponentModel;
using Microsoft.VisualBasic;

namespace AxMediaPlayer
{
	/// <summary>
	/// The media player control the forms place. It is a plain Control, as the ActiveX host cannot
	/// hold the player here; the player is made from its ProgId and reports to the multicaster,
	/// which raises the events below on this control. Members are late bound, as through IDispatch.
	/// </summary>
	public class AxMediaPlayer : Control, ISupportInitialize
	{
		/// <summary>
		/// Typed dynamic, so every member used below is bound only when called: a misspelt name or
		/// an unconvertible result fails at that moment, not at compile time.
		/// </summary>
		private dynamic ocx;
		private AxMediaPlayerEventMulticaster eventMulticaster;
		private AxHost.State ocxState;

		public AxMediaPlayer()
		{
			this.ocx = Interaction.CreateObject("MediaPlayer.MediaPlayer");
			// Built before Advise, which needs it as its argument; the multicaster receives this
			// control in its constructor.
			this.eventMulticaster = new AxMediaPlayerEventMulticaster(this);
			// The cast gives the argument the event interface as its static type for the
			// late-bound call, and it throws InvalidCastException if the multicaster does not
			// implement that interface.
			this.ocx.Advise((MediaPlayer._MediaPlayerEvents)this.eventMulticaster);
		}

		/// <summary>
		/// Kept as set; the player takes none of the designer's state.
		/// </summary>
		public AxHost.State OcxState
		{
			get { return this.ocxState; }
			set { this.ocxState = value; }
		}

		/// <summary>
		/// Empty, so designer initialization has no effect on the player, which already exists from
		/// the constructor.
		/// </summary>
		public void BeginInit() { }

		public void EndInit() { }

		/// <summary>
		/// Setting a file opens and starts it; Nothing or "" stops and closes the player.
		/// </summary>
		public virtual string FileName
		{
			// The dynamic result is converted to string on return, and a null or empty value is
			// passed to the player as is.
			get { return this.ocx.FileName; }
			set { this.ocx.FileName = value; }
		}

		/// <summary>
		/// Seconds from the start of the file.
		/// </summary>
		public virtual double CurrentPosition
		{
			// Both directions convert at run time, so a result that cannot become a double throws
			// here.
			get { return this.ocx.CurrentPosition; }
			set { this.ocx.CurrentPosition = value; }
		}

		/// <summary>
		/// Length of the open file in seconds, 0 when none is open.
		/// </summary>
		public virtual double Duration
		{
			get { return this.ocx.Duration; }
		}

		/// <summary>
		/// Forwards with no check of the open or play state, so any exception the player raises for
		/// a call at the wrong time reaches the caller unchanged.
		/// </summary>
		public virtual void Play() { this.ocx.Play(); }

		public virtual void Pause() { this.ocx.Pause(); }

		public virtual void Stop() { this.ocx.Stop(); }

		public event _MediaPlayerEvents_ReadyStateChangeEventHandler ReadyStateChange;
		public event EventHandler DisplayModeChange;
		public event _MediaPlayerEvents_PositionChangeEventHandler PositionChange;
		public event _MediaPlayerEvents_DisconnectEventHandler Disconnect;
		public event EventHandler NewStream;
		public event _MediaPlayerEvents_WarningEventHandler Warning;
		public event _MediaPlayerEvents_MarkerHitEventHandler MarkerHit;
		/// <summary>
		/// Declared with plain EventArgs, so this signature gives handlers no error code or text.
		/// </summary>
		public event EventHandler Error;
		public event _MediaPlayerEvents_BufferingEventHandler Buffering;
		public event _MediaPlayerEvents_ScriptCommandEventHandler ScriptCommand;
		public event _MediaPlayerEvents_PlayStateChangeEventHandler PlayStateChange;
		public event _MediaPlayerEvents_OpenStateChangeEventHandler OpenStateChange;
		public event _MediaPlayerEvents_DblClickEventHandler DblClick;
		/// <summary>
		/// These names end in Event so that they do not hide the Click, MouseUp, MouseDown,
		/// MouseMove, KeyPress, KeyUp and KeyDown events that this class still inherits from
		/// Control.
		/// </summary>
		public event _MediaPlayerEvents_ClickEventHandler ClickEvent;
		public event _MediaPlayerEvents_MouseUpEventHandler MouseUpEvent;
		public event _MediaPlayerEvents_MouseDownEventHandler MouseDownEvent;
		public event _MediaPlayerEvents_MouseMoveEventHandler MouseMoveEvent;
		public event _MediaPlayerEvents_KeyPressEventHandler KeyPressEvent;
		public event _MediaPlayerEvents_KeyUpEventHandler KeyUpEvent;
		public event _MediaPlayerEvents_KeyDownEventHandler KeyDownEvent;
		public event _MediaPlayerEvents_EndOfStreamEventHandler EndOfStream;
		public event _MediaPlayerEvents_DVDNotifyEventHandler DVDNotify;

		/// <summary>
		/// Each RaiseOn method does nothing when no handler is attached and passes sender and e on
		/// unchanged, so handlers see the sender the caller chose, which need not be this control.
		/// </summary>
		internal void RaiseOnReadyStateChange(object sender, _MediaPlayerEvents_ReadyStateChangeEvent e) { if (this.ReadyStateChange != null) this.ReadyStateChange(sender, e); }
		internal void RaiseOnDisplayModeChange(object sender, EventArgs e) { if (this.DisplayModeChange != null) this.DisplayModeChange(sender, e); }
		internal void RaiseOnPositionChange(object sender, _MediaPlayerEvents_PositionChangeEvent e) { if (this.PositionChange != null) this.PositionChange(sender, e); }
		internal void RaiseOnDisconnect(object sender, _MediaPlayerEvents_DisconnectEvent e) { if (this.Disconnect != null) this.Disconnect(sender, e); }
		internal void RaiseOnNewStream(object sender, EventArgs e) { if (this.NewStream != null) this.NewStream(sender, e); }
		internal void RaiseOnWarning(object sender, _MediaPlayerEvents_WarningEvent e) { if (this.Warning != null) this.Warning(sender, e); }
		internal void RaiseOnMarkerHit(object sender, _MediaPlayerEvents_MarkerHitEvent e) { if (this.MarkerHit != null) this.MarkerHit(sender, e); }
		internal void RaiseOnError(object sender, EventArgs e) { if (this.Error != null) this.Error(sender, e); }
		internal void RaiseOnBuffering(object sender, _MediaPlayerEvents_BufferingEvent e) { if (this.Buffering != null) this.Buffering(sender, e); }
		internal void RaiseOnScriptCommand(object sender, _MediaPlayerEvents_ScriptCommandEvent e) { if (this.ScriptCommand != null) this.ScriptCommand(sender, e); }
		internal void RaiseOnPlayStateChange(object sender, _MediaPlayerEvents_PlayStateChangeEvent e) { if (this.PlayStateChange != null) this.PlayStateChange(sender, e); }
		internal void RaiseOnOpenStateChange(object sender, _MediaPlayerEvents_OpenStateChangeEvent e) { if (this.OpenStateChange != null) this.OpenStateChange(sender, e); }
		internal void RaiseOnDblClick(object sender, _MediaPlayerEvents_DblClickEvent e) { if (this.DblClick != null) this.DblClick(sender, e); }
		internal void RaiseOnClickEvent(object sender, _MediaPlayerEvents_ClickEvent e) { if (this.ClickEvent != null) this.ClickEvent(sender, e); }
		internal void RaiseOnMouseUpEvent(object sender, _MediaPlayerEvents_MouseUpEvent e) { if (this.MouseUpEvent != null) this.MouseUpEvent(sender, e); }
		internal void RaiseOnMouseDownEvent(object sender, _MediaPlayerEvents_MouseDownEvent e) { if (this.MouseDownEvent != null) this.MouseDownEvent(sender, e); }
		internal void RaiseOnMouseMoveEvent(object sender, _MediaPlayerEvents_MouseMoveEvent e) { if (this.MouseMoveEvent != null) this.MouseMoveEvent(sender, e); }
		internal void RaiseOnKeyPressEvent(object sender, _MediaPlayerEvents_KeyPressEvent e) { if (this.KeyPressEvent != null) this.KeyPressEvent(sender, e); }
		internal void RaiseOnKeyUpEvent(object sender, _MediaPlayerEvents_KeyUpEvent e) { if (this.KeyUpEvent != null) this.KeyUpEvent(sender, e); }
		internal void RaiseOnKeyDownEvent(object sender, _MediaPlayerEvents_KeyDownEvent e) { if (this.KeyDownEvent != null) this.KeyDownEvent(sender, e); }
		internal void RaiseOnEndOfStream(object sender, _MediaPlayerEvents_EndOfStreamEvent e) { if (this.EndOfStream != null) this.EndOfStream(sender, e); }
		internal void RaiseOnDVDNotify(object sender, _MediaPlayerEvents_DVDNotifyEvent e) { if (this.DVDNotify != null) this.DVDNotify(sender, e); }
	}
}
