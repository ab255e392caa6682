''' <summary>
''' Exercises screen recording from the record button through to the saved file: below API 19 only a
''' message shows, unregistered recording stops when the picture is clicked, registered recording
''' splits into time-limited segments that end up in one file, the converter reports progress, and a
''' device without screenrecord reports failure. Each test adds a device with AddDevice, starts the
''' main window, waits until it is ready and clicks SimpleButton3. It then records message box texts
''' with MessageBoxAnswers and pumps until the panels change. Finally it measures the output with
''' ffprobe through Probe and Duration.
''' </summary>
Public Class VideoTests
    Implements IDisposable

    Public Sub New()
        NewEnvironment()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(AddressOf CloseAll)
    End Sub

    ''' <summary>
    ''' The csv=p=0 format prints bare values joined by commas, one line per stream, so
    ''' "stream=width,height" on a 320 x 240 video gives "320,240".
    ''' </summary>
    Private Shared Function Probe(file As String, entries As String) As String
        ' The file name is quoted so that a name with a space, such as "my screencast.mp4", stays
        ' one argument.
        Dim info As New ProcessStartInfo("ffprobe", "-v error -show_entries " & entries & " -of csv=p=0 """ & file & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info)
            ' All output is read before WaitForExit, so a full output pipe cannot stall the wait.
            Dim output As String = p.StandardOutput.ReadToEnd().Trim()
            p.WaitForExit()
            Return output
        End Using
    End Function

    Private Shared Function Duration(file As String) As Double
        ' Invariant culture parses ffprobe's decimal point whatever the current culture's
        ' separator is.
        Return Double.Parse(Probe(file, "format=duration"), Globalization.CultureInfo.InvariantCulture)
    End Function

    ' The stop asked by a click on the casting panel's picture.
    Private Shared Sub ClickPicture(picture As PictureBox)
        ' OnClick is protected and PictureBox has no PerformClick, so reflection raises Click as a
        ' user's click would.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(picture, {EventArgs.Empty})
    End Sub

    Private Shared Function Video() As String
        ' The path is built from vars at call time, so after the name is changed to "my
        ' screencast" it points to "my screencast.mp4".
        Return Path.Combine(screencast.vars.DEFAULTOUTPUT_VIDEO, screencast.vars.DEFAULT_SCREENCAST_NAME & ".mp4")
    End Function

    <Fact>
    Public Sub BelowApi19OnlyAMessageShows()
        OnUi(Sub()
            ' SDK 18 is just below the API 19 that recording needs.
            AddDevice("OLD1", sdk:="18")
            Dim form As screencast.main = StartMain()
            WaitReady(form)
            Using answers As New MessageBoxAnswers("OK")
                form.infoPanelCtl.SimpleButton3.PerformClick()
                Assert.Equal(1, answers.Count())
                Assert.Contains("Android 4.4", answers.Messages(0))
            End Using
            ' The casting panel never shows and no file is written.
            Assert.False(form.castingPanelCtl.Visible)
            Assert.Empty(Directory.GetFiles(screencast.vars.DEFAULTOUTPUT_VIDEO))
             End Sub)
    End Sub

    <Fact>
    Public Sub UnregisteredRecordsOneSegmentUntilStoppedAtTheChosenSize()
        OnUi(Sub()
            AddDevice("REC1")
            Dim form As screencast.main = StartMain()
            WaitReady(form)
            form.infoPanelCtl.ComboSize.SelectedItem = "320 x 240"
            ' Two boxes are expected: the first mentions 30 seconds, the second confirms the save.
            Using answers As New MessageBoxAnswers("No", "OK")
                form.infoPanelCtl.SimpleButton3.PerformClick()
                Assert.Contains("30 seconds", answers.Messages(0))
                ' Stopping after three seconds have shown gives roughly a 3 s file; the 2.5 to 10
                ' range leaves slack for start and stop delays.
                PumpUntil(Function() form.castingPanelCtl.Visible AndAlso form.castingPanelCtl.Label2.Text = "Recording: 00:00:03")
                ClickPicture(form.castingPanelCtl.PictureBox1)
                PumpUntil(Function() answers.Count() = 2, 60)
                Assert.StartsWith("Your video has been saved", answers.Messages(1))
            End Using
            PumpUntil(Function() form.infoPanelCtl.Visible)
            ' Exactly one file is expected, named from the default name "screencast".
            Assert.Equal({"screencast.mp4"}, Directory.GetFiles(screencast.vars.DEFAULTOUTPUT_VIDEO).Select(Function(f) Path.GetFileName(f)).ToArray())
            Assert.Equal("320,240", Probe(Video(), "stream=width,height"))
            Assert.InRange(Duration(Video()), 2.5, 10)
             End Sub)
    End Sub

    <Fact>
    Public Sub RegisteredRecordsSegmentsThatMp4boxJoins()
        OnUi(Sub()
            Dim folder As String = AddDevice("REC2")
            ' With a 3 s limit on the device, recording until 8 s yields at least two whole
            ' segments, so the file should last at least about 6 s.
            File.AppendAllText(Path.Combine(folder, "device.txt"), "timelimit=3" & vbLf)
            Dim form As screencast.main = StartMain()
            WaitReady(form)
            ' Registration and the name are set in vars after the form is ready and before
            ' recording starts.
            screencast.vars.mISREGISTERED = True
            screencast.vars.DEFAULT_SCREENCAST_NAME = "my screencast"
            Using answers As New MessageBoxAnswers("OK")
                form.infoPanelCtl.SimpleButton3.PerformClick()
                PumpUntil(Function() form.castingPanelCtl.Visible AndAlso form.castingPanelCtl.Label2.Text = "Recording: 00:00:08")
                ClickPicture(form.castingPanelCtl.PictureBox1)
                PumpUntil(Function() answers.Count() = 1, 60)
                ' The registered path shows only the save message, with no 30 seconds box first.
                Assert.Equal("Your video has been saved in the Videos folder.", answers.Messages(0))
            End Using
            ' At least two whole 3 s segments, joined into one file.
            Assert.InRange(Duration(Video()), 5.5, 12)
            ' Only the first line is kept, because the output can hold a line for each stream.
            Assert.Equal("40,60", Probe(Video(), "stream=width,height").Split(ControlChars.Lf)(0))
             End Sub)
    End Sub

    <Fact>
    Public Sub ConverterRunsTheGivenArgumentsAndReportsThePartOfTheSpanDone()
        OnUi(Sub()
            Dim output As String = Path.Combine(Home, "converted.mp4")
            Dim converter As New screencast.FFConverterVideo With {.mStartSeconds = 0, .mEndSeconds = 3}
            ' The -re flag makes ffmpeg read the 3 s test source at its real rate, so progress
            ' stays strictly between 0 and 100 for long enough to be seen.
            converter.launchConversion("-re -f lavfi -i testsrc=duration=3:size=64x64:rate=10 -c:v mpeg4 -y """ & output & """")
            PumpUntil(Function() converter.pourcent > 0 AndAlso converter.pourcent < 100)
            ' The test treats a cleared mStatusConverter as the end of the conversion.
            PumpUntil(Function() converter.mStatusConverter Is Nothing)
            Assert.InRange(Duration(output), 2.5, 3.5)
             End Sub)
    End Sub

    <Fact>
    Public Sub WithoutScreenrecordTheFailureShowsAndTheButtonsStay()
        OnUi(Sub()
            ' Only screencap is given, so screenrecord is absent on this device.
            AddDevice("NOREC1", tools:="screencap")
            Dim form As screencast.main = StartMain()
            WaitReady(form)
            Using answers As New MessageBoxAnswers("No", "OK")
                form.infoPanelCtl.SimpleButton3.PerformClick()
                PumpUntil(Function() answers.Count() = 2)
                Assert.Equal("The recording failed.", answers.Messages(1))
            End Using
            PumpUntil(Function() form.infoPanelCtl.Visible)
            ' After the failure the info panel is back and the record button is enabled again.
            Assert.True(form.infoPanelCtl.SimpleButton3.Enabled)
            Assert.Empty(Directory.GetFiles(screencast.vars.DEFAULTOUTPUT_VIDEO))
             End Sub)
    End Sub
End Class
