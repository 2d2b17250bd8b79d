/*
 * Lists ready states, and the values skip 2, going from 1 to 3.
 */
namespace MediaPlayer {
    public enum ReadyStateConstants {
        amvUninitialized = 0,
        amvLoading = 1,
        amvInteractive = 3,
        amvComplete = 4,
    }
}
