/*
 * Stand-in for the Windows media player ActiveX component (ProgId "MediaPlayer.MediaPlayer"), the
 * player behind AxMediaPlayer.AxMediaPlayer; VB's CreateObject finds it here by that ProgId.
 * It outputs no sound: it reads a WAV file's length from its header and lets the position run with
 * the clock while playing. Its events go to the sink handed to Advise (the control's
 * MediaPlayer._MediaPlayerEvents) on the thread that made it; the end comes from a WinForms timer.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using MediaPlayer;

namespace Stubs
{
    [ProgId("MediaPlayer.MediaPlayer")]
    public class MediaPlayerStandIn
    {
        // play and open states with the component's numbers
        const int mpStopped = 0, mpPaused = 1, mpPlaying = 2;
        const int nsClosed = 0, nsOpen = 6;

        _MediaPlayerEvents sink;
        string fileName = "";
        double duration, position;
        int playState = mpStopped, openState = nsClosed;
        readonly Stopwatch clock = new Stopwatch();
        readonly Timer endTimer = new Timer();

        public MediaPlayerStandIn()
        {
            endTimer.Tick += delegate { if (CurrentPosition < duration) Schedule(); };
        }

        public void Advise(_MediaPlayerEvents sink) { this.sink = sink; }

        /// <summary>Opens the file and starts it; null or "" closes the player.</summary>
        public string FileName
        {
            get { return fileName; }
            set
            {
                Stop();
                fileName = value ?? "";
                duration = position = 0;
                SetOpenState(nsClosed);
                if (fileName == "") return;
                try { duration = WavLength(fileName); }
                catch (Exception) { sink.Error(); return; }
                SetOpenState(nsOpen);
                sink.ReadyStateChange(ReadyStateConstants.amvComplete);
                Play();
            }
        }

        public double Duration { get { return duration; } }

        public double CurrentPosition
        {
            get
            {
                if (playState == mpPlaying && Now() >= duration) End();
                return Now();
            }
            set
            {
                double old = Now();
                position = value;
                if (playState == mpPlaying) { clock.Restart(); Schedule(); }
                sink.PositionChange(old, value);
            }
        }

        public void Play()
        {
            if (openState != nsOpen || playState == mpPlaying) return;
            clock.Restart();
            SetPlayState(mpPlaying);
            Schedule();
        }

        public void Pause() { if (playState == mpPlaying) Halt(mpPaused, Now()); }

        public void Stop() { if (playState != mpStopped) Halt(mpStopped, 0); }

        double Now() { return Math.Min(position + clock.Elapsed.TotalSeconds, duration); }

        /// <summary>The end is reached when the clock or a reader of the position first sees it.</summary>
        void End()
        {
            Halt(mpStopped, duration);
            sink.EndOfStream(0);
        }

        void Halt(int state, double at)
        {
            position = at;
            clock.Reset();
            endTimer.Stop();
            SetPlayState(state);
        }

        void Schedule()
        {
            endTimer.Stop();
            endTimer.Interval = Math.Max(1, (int)Math.Ceiling((duration - Now()) * 1000));
            endTimer.Start();
        }

        void SetPlayState(int state)
        {
            int old = playState;
            playState = state;
            sink.PlayStateChange(old, state);
        }

        void SetOpenState(int state)
        {
            int old = openState;
            openState = state;
            if (old != state) sink.OpenStateChange(old, state);
        }

        /// <summary>Seconds of sound in a RIFF WAVE file: the data chunk's size over the bytes per second of its fmt chunk.</summary>
        static double WavLength(string path)
        {
            using (BinaryReader r = new BinaryReader(File.OpenRead(path)))
            {
                Func<string> tag = () => Encoding.ASCII.GetString(r.ReadBytes(4));
                if (tag() != "RIFF") throw new InvalidDataException(path);
                r.ReadInt32();
                if (tag() != "WAVE") throw new InvalidDataException(path);
                int bytesPerSecond = 0;
                while (true)
                {
                    string id = tag();
                    int size = r.ReadInt32();
                    if (id == "data" && bytesPerSecond > 0) return (double)size / bytesPerSecond;
                    if (id == "fmt ") { r.ReadBytes(8); bytesPerSecond = r.ReadInt32(); size -= 12; }
                    r.ReadBytes(size + (size & 1));
                }
            }
        }
    }
}
