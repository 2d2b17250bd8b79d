/*
 * Exercises the media player control the way the forms use it. Each test gets a fresh hidden
 * player on a shown form, a newly written 0.3 s silent WAV file, and counters filled by the
 * control's PlayStateChange, EndOfStream and Error handlers. Tests set FileName, then pump the
 * form's message loop with Wait and check position, duration, the recorded play-state sequence and
 * how often the end and error events fired. Parallel runs are turned off, so tests never overlap
 * on the one temp path they all write and delete.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.IO;
using System.Threading;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

/// <summary>
/// The player control as the forms use it: placed hidden on a form, a file set to play, the
/// program's timers reading CurrentPosition and Duration.
/// </summary>
public class PlayerTests : IDisposable
{
    readonly Form form = new Form();
    readonly AxMediaPlayer.AxMediaPlayer player = new AxMediaPlayer.AxMediaPlayer();
    readonly List<int> playStates = new List<int>();
    int ends, errors;
    Thread endThread;
    /// <summary>
    /// Every test shares this fixed temp path, and Dispose deletes the file after each test.
    /// </summary>
    readonly string wav = Path.Combine(Path.GetTempPath(), "AxMediaPlayerTest.wav");

    public PlayerTests()
    {
        ((ISupportInitialize)player).BeginInit();
        player.Visible = false;
        form.Controls.Add(player);
        ((ISupportInitialize)player).EndInit();
        form.Show();
        // The handlers only record what arrives; the tests assert on these fields after Wait has
        // let the events run.
        player.PlayStateChange += (s, e) => { Assert.Same(player, s); playStates.Add(e.newState); };
        player.EndOfStream += (s, e) => { ends++; endThread = Thread.CurrentThread; };
        player.Error += (s, e) => errors++;
        // 0.3 s of 8 kHz, 8 bit, mono silence
        using (BinaryWriter w = new BinaryWriter(File.Create(wav)))
        {
            // The RIFF size is the 36 header bytes that follow it plus 2400 data bytes. 2400 bytes
            // at 8000 one-byte samples per second gives the 0.3 s Duration the tests expect.
            w.Write("RIFF".ToCharArray()); w.Write(36 + 2400); w.Write("WAVEfmt ".ToCharArray());
            w.Write(16); w.Write((short)1); w.Write((short)1); w.Write(8000); w.Write(8000); w.Write((short)1); w.Write((short)8);
            w.Write("data".ToCharArray()); w.Write(2400); w.Write(new byte[2400]);
        }
    }

    public void Dispose()
    {
        // Disposing the form also disposes the player it contains.
        form.Dispose();
        File.Delete(wav);
    }

    /// <summary>
    /// Waits up to ms milliseconds, returning early once until gives true. Application.DoEvents
    /// delivers queued window messages meanwhile, so the control's events can run on this test
    /// thread.
    /// </summary>
    static void Wait(int ms, Func<bool> until = null)
    {
        Stopwatch sw = Stopwatch.StartNew();
        while (sw.ElapsedMilliseconds < ms && (until == null || !until()))
        {
            Application.DoEvents();
            Thread.Sleep(5);
        }
    }

    [Fact]
    public void SettingFileNamePlaysItToTheEnd()
    {
        player.FileName = wav;
        Assert.Equal(0.3, player.Duration);
        // Setting FileName alone starts playback, and its first state change is reported before
        // the setter returns.
        Assert.Equal(new[] { 2 }, playStates);
        Wait(100);
        Assert.InRange(player.CurrentPosition, 0.05, 0.29);
        Wait(2000, () => ends > 0);
        Assert.Equal(1, ends);
        // EndOfStream must be raised on the test thread, not on a playback thread.
        Assert.Same(Thread.CurrentThread, endThread);
        Assert.Equal(player.Duration, player.CurrentPosition);
        Assert.Equal(new[] { 2, 0 }, playStates);
    }

    [Fact]
    public void PauseHoldsThePositionAndPlayResumes()
    {
        player.FileName = wav;
        Wait(100);
        player.Pause();
        double held = player.CurrentPosition;
        Wait(400);
        // The position does not move while the player is paused.
        Assert.Equal(held, player.CurrentPosition);
        Assert.Equal(0, ends);
        player.Play();
        Wait(100);
        Assert.True(player.CurrentPosition > held);
        Wait(2000, () => ends > 0);
        Assert.Equal(player.Duration, player.CurrentPosition);
        Assert.Equal(new[] { 2, 1, 2, 0 }, playStates);
    }

    [Fact]
    public void StopAndClearingTheFileEndNothing()
    {
        player.FileName = wav;
        Wait(100);
        player.Stop();
        Assert.Equal(0, player.CurrentPosition);
        player.FileName = wav;
        // Clearing the file leaves Duration at 0, and the expected sequence has no entry for the
        // Stop that follows.
        player.FileName = null;
        player.Stop();
        Wait(400);
        Assert.Equal(0, ends);
        Assert.Equal(0, player.Duration);
        Assert.Equal(new[] { 2, 0, 2, 0 }, playStates);
    }

    [Fact]
    public void MissingFileRaisesErrorAndHasNoLength()
    {
        // A missing file raises Error once during the setter and reports no state change.
        player.FileName = wav + ".missing";
        Assert.Equal(1, errors);
        Assert.Equal(0, player.Duration);
        Assert.Empty(playStates);
    }
}
