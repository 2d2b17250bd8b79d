/*
 * Bridges the player's event interface to the hosting control. Each callback packs its arguments,
 * unchanged and in the same order, into a new event-data object. It then hands that object to the
 * matching RaiseOn method of the parent control, with the parent as sender. The object keeps no
 * state besides that parent reference, so the constructor must receive a usable parent before any
 * callback arrives. DisplayModeChange, NewStream and Error carry no data and pass a plain
 * EventArgs instead.
 */
using System.Windows.Forms;
using System;
using AxMediaPlayer;


namespace AxMediaPlayer
{
	public class AxMediaPlayerEventMulticaster :
		MediaPlayer._MediaPlayerEvents
	{
		/// <summary>
		/// Set once by the constructor, this is both the object whose RaiseOn methods are called
		/// and the sender they receive, so handlers see the control rather than this multicaster.
		/// </summary>
		private AxMediaPlayer parent;
		 
		/// <summary>
		/// No null check is made here; with a null parent, the first callback to fire throws a
		/// NullReferenceException at its RaiseOn call.
		/// </summary>
		public AxMediaPlayerEventMulticaster(AxMediaPlayer parent)
		{
			this.parent = parent;
		}
	
		public virtual void ReadyStateChange(MediaPlayer.ReadyStateConstants readyState)
		{
			_MediaPlayerEvents_ReadyStateChangeEvent e = new _MediaPlayerEvents_ReadyStateChangeEvent(readyState);
			// readyState keeps its enum type, while the play and open state changes further down
			// arrive and are forwarded as plain ints.
			this.parent.RaiseOnReadyStateChange(parent, e);
		}

		public virtual void DisplayModeChange()
		{
			EventArgs e = new EventArgs();
			this.parent.RaiseOnDisplayModeChange(parent, e);
		}

		public virtual void PositionChange(double oldPosition,double newPosition)
		{
			// Both positions are forwarded as doubles without any comparison, so the event data is
			// built even when old and new are equal.
			_MediaPlayerEvents_PositionChangeEvent e = new _MediaPlayerEvents_PositionChangeEvent(oldPosition,newPosition);
			this.parent.RaiseOnPositionChange(parent, e);
		}

		public virtual void Disconnect(int result)
		{
			_MediaPlayerEvents_DisconnectEvent e = new _MediaPlayerEvents_DisconnectEvent(result);
			this.parent.RaiseOnDisconnect(parent, e);
		}

		public virtual void NewStream()
		{
			EventArgs e = new EventArgs();
			this.parent.RaiseOnNewStream(parent, e);
		}

		public virtual void  Warning(int warningType,int param,string description)
		{
			// description is passed on exactly as received, with no check for null or empty text.
			_MediaPlayerEvents_WarningEvent e = new _MediaPlayerEvents_WarningEvent(warningType,param,description);
			this.parent.RaiseOnWarning(parent, e);
		}

		public virtual void MarkerHit(int markerNum)
		{
			_MediaPlayerEvents_MarkerHitEvent e = new _MediaPlayerEvents_MarkerHitEvent(markerNum);
			this.parent.RaiseOnMarkerHit(parent, e);
		}

		public virtual void Error()
		{
			EventArgs e = new EventArgs();
			this.parent.RaiseOnError(parent, e);
		}

		public virtual void Buffering(bool start)
		{
			_MediaPlayerEvents_BufferingEvent e = new _MediaPlayerEvents_BufferingEvent(start);
			this.parent.RaiseOnBuffering(parent, e);
		}

		public virtual void ScriptCommand(string scType,string param)
		{
			_MediaPlayerEvents_ScriptCommandEvent e = new _MediaPlayerEvents_ScriptCommandEvent(scType,param);
			this.parent.RaiseOnScriptCommand(parent, e);
		}

		public virtual void PlayStateChange(int oldState,int newState)
		{
			_MediaPlayerEvents_PlayStateChangeEvent e = new _MediaPlayerEvents_PlayStateChangeEvent(oldState,newState);
			this.parent.RaiseOnPlayStateChange(parent, e);
		}

		public virtual void OpenStateChange(int oldState,int newState)
		{
			_MediaPlayerEvents_OpenStateChangeEvent e = new _MediaPlayerEvents_OpenStateChangeEvent(oldState,newState);
			this.parent.RaiseOnOpenStateChange(parent, e);
		}

		public virtual void DblClick(short button,short shiftState,int x,int y)
		{
			// The callbacks from here through MouseMove all keep the argument order button,
			// shiftState, x, y in their event objects.
			_MediaPlayerEvents_DblClickEvent e = new _MediaPlayerEvents_DblClickEvent(button,shiftState,x,y);
			this.parent.RaiseOnDblClick(parent, e);
		}

		public virtual void Click(short button,short shiftState,int x,int y)
		{
			_MediaPlayerEvents_ClickEvent e = new _MediaPlayerEvents_ClickEvent(button,shiftState,x,y);
			this.parent.RaiseOnClickEvent(parent, e);
		}

		public virtual void MouseUp(short button,short shiftState,int x,int y)
		{
			_MediaPlayerEvents_MouseUpEvent e = new _MediaPlayerEvents_MouseUpEvent(button,shiftState,x,y);
			this.parent.RaiseOnMouseUpEvent(parent, e);
		}

		public virtual void MouseDown(short button,short shiftState,int x,int y)
		{
			_MediaPlayerEvents_MouseDownEvent e = new _MediaPlayerEvents_MouseDownEvent(button,shiftState,x,y);
			this.parent.RaiseOnMouseDownEvent(parent, e);
		}

		public virtual void MouseMove(short button,short shiftState,int x,int y)
		{
			_MediaPlayerEvents_MouseMoveEvent e = new _MediaPlayerEvents_MouseMoveEvent(button,shiftState,x,y);
			this.parent.RaiseOnMouseMoveEvent(parent, e);
		}

		public virtual void KeyPress(short characterCode)
		{
			_MediaPlayerEvents_KeyPressEvent e = new _MediaPlayerEvents_KeyPressEvent(characterCode);
			this.parent.RaiseOnKeyPressEvent(parent, e);
		}

		public virtual void KeyUp(short keyCode,short shiftState)
		{
			_MediaPlayerEvents_KeyUpEvent e = new _MediaPlayerEvents_KeyUpEvent(keyCode,shiftState);
			this.parent.RaiseOnKeyUpEvent(parent, e);
		}

		public virtual void KeyDown(short keyCode,short shiftState)
		{
			_MediaPlayerEvents_KeyDownEvent e = new _MediaPlayerEvents_KeyDownEvent(keyCode,shiftState);
			this.parent.RaiseOnKeyDownEvent(parent, e);
		}

		public virtual void EndOfStream(int result)
		{
			_MediaPlayerEvents_EndOfStreamEvent e = new _MediaPlayerEvents_EndOfStreamEvent(result);
			this.parent.RaiseOnEndOfStream(parent, e);
		}

		/// <summary>
		/// The three DVD integers are copied in position order, with no interpretation done here.
		/// </summary>
		public virtual void DVDNotify(int eventCode,int eventParam1,int eventParam2)
		{
			_MediaPlayerEvents_DVDNotifyEvent e = new _MediaPlayerEvents_DVDNotifyEvent(eventCode,eventParam1,eventParam2);
			this.parent.RaiseOnDVDNotify(parent, e);
		}
	}
}
