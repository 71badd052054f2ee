' Stand-in for the BASS audio library (Un4seen.Bass): a sound card without sound.
Namespace Un4seen.Bass
    Public Enum BASSActive
        BASS_ACTIVE_STOPPED = 0
        BASS_ACTIVE_PLAYING = 1
        BASS_ACTIVE_STALLED = 2
        BASS_ACTIVE_PAUSED = 3
    End Enum
End Namespace
