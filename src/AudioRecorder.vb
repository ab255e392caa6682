' Records mono 44.1 kHz audio from an input device into an in-memory WAV, and writes it to a file
' under the temp path when recording stops. Call init first, then recordFromComputer; stopAsked
' leads to the RecordingStopped handler, which saves the bytes. Pausing only drops incoming
' buffers, so paused time is left out rather than stored as silence.
Imports NAudio.Wave
Imports System.IO
Public Class audioRecorder
    Dim newWave As WaveInEvent
    Dim waveFile As WaveFileWriter
    Dim memstream As MemoryStream
    Dim mFilename As String
    Dim mPaused As Boolean = False

    Public Sub init(fileName As String)
        mFilename = fileName
        newWave = New WaveInEvent()

        ' Frees the stream left by an earlier recording before a fresh one is made.
        If (Not memstream Is Nothing) Then
            memstream.Dispose()
        End If
        memstream = Nothing
        memstream = New MemoryStream
    End Sub

    Public Sub recordFromComputer()
        Dim fname As String

        Try
            fname = ini.TempPath & mFilename
            If File.Exists(fname) Then
                File.Delete(fname)
            End If
        Catch ex As Exception

        End Try

        newWave.WaveFormat = New WaveFormat(44100, 1)
        ' The stored setting is one higher than the device number used here; a setting of 1
        ' selects device 0.
        newWave.DeviceNumber = vars.DEFAULT_SCREENCAST_AUDIO_index - 1

        waveFile = New WaveFileWriter(memstream, newWave.WaveFormat)

        AddHandler newWave.DataAvailable, New EventHandler(Of WaveInEventArgs)(AddressOf RecordedDataAvailable)
        AddHandler newWave.RecordingStopped, New EventHandler(Of StoppedEventArgs)(AddressOf RecordingStopped)

        newWave.StartRecording()
    End Sub

    Public Sub stopAsked()
        newWave.StopRecording()
    End Sub

    Public Sub pause(inPause As Boolean)
        mPaused = inPause
    End Sub

    Private Sub RecordedDataAvailable(ByVal sender As Object, ByVal e As WaveInEventArgs)
        If (waveFile IsNot Nothing) Then
            If (mPaused = False) Then
                ' Only the first BytesRecorded bytes of the buffer hold new samples.
                waveFile.Write(e.Buffer, 0, e.BytesRecorded)
                ' Flushing after each write keeps the WAV header lengths current, so the bytes
                ' copied at stop form a complete file.
                waveFile.Flush()
            End If
        End If
    End Sub

    Private Sub RecordingStopped(ByVal sender As Object, ByVal e As StoppedEventArgs)
        Dim fname As String
        fname = ini.TempPath & mFilename

        System.IO.File.WriteAllBytes(fname, memstream.ToArray)
        memstream.Position = 0

    End Sub


End Class
