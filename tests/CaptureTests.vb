''' <summary>
''' Checks screenshot capture from end to end. Each test builds a device with AddDevice, opens the
''' main form with StartMain, takes shots through TakeShot and then inspects the files in the
''' screenshot folder. When no screen is given, the device screen is 40x60: red (200,30,10) with a
''' blue left half 20 pixels wide. So x 30 is red and x 5 is blue unless rotation or the colour swap
''' moves them. xUnit creates a new instance for each test, so the constructor gives every test a
''' fresh home and Config.ini, and Dispose closes the forms that test opened.
''' </summary>
Public Class CaptureTests
    Implements IDisposable

    Public Sub New()
        NewEnvironment()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(AddressOf CloseAll)
    End Sub

    ''' <summary>
    ''' Only file names are returned, sorted, so a test can compare them with an array literal
    ''' whatever order the folder lists them in.
    ''' </summary>
    Private Shared Function Shots() As String()
        Return Directory.GetFiles(screencast.vars.DEFAULTOUTPUT_SCREENSHOT).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
    End Function

    ''' <summary>
    ''' count is how many files the folder must hold after this shot, so a test's second shot passes
    ''' 2. The method also waits for the button to be enabled again, so it returns only once the
    ''' form will take the next click.
    ''' </summary>
    Private Shared Sub TakeShot(form As screencast.main, count As Integer)
        WaitReady(form)
        form.infoPanelCtl.btnTakeScreenShot.PerformClick()
        PumpUntil(Function() Shots().Length = count AndAlso form.infoPanelCtl.btnTakeScreenShot.Enabled)
    End Sub

    ''' <summary>
    ''' A Bitmap made from a file keeps that file open until it is disposed. The stored image is
    ''' therefore copied into a new Bitmap and the original is disposed, so the copy can be kept
    ''' while later shots are written to the same folder.
    ''' </summary>
    Private Shared Function Load(name As String) As Bitmap
        Using stored As New Bitmap(Path.Combine(screencast.vars.DEFAULTOUTPUT_SCREENSHOT, name))
            Return New Bitmap(stored)
        End Using
    End Function

    <Fact>
    Public Sub ScreenshotIsSavedUnderAUniqueName()
        OnUi(Sub()
            AddDevice("SHOT1")
            Dim form As screencast.main = StartMain()
            TakeShot(form, 1)
            TakeShot(form, 2)
            ' A second shot under the same name does not overwrite the first: it gets the suffix
            ' _1.
            Assert.Equal({"screenshot.png", "screenshot_1.png"}, Shots())
            Dim shot As Bitmap = Load("screenshot_1.png")
            ' 40x60 is the default device screen, so the shot is saved at its own size, and x 30
            ' lies in the red right half.
            Assert.Equal(New Size(40, 60), shot.Size)
            Assert.Equal(Color.FromArgb(255, 200, 30, 10).ToArgb(), shot.GetPixel(30, 30).ToArgb())
             End Sub)
    End Sub

    <Fact>
    Public Sub FormatRotationAndColourSwapComeFromConfigIni()
        OnUi(Sub()
            ' These settings are written before StartMain, so the form can only learn them from
            ' Config.ini as it starts.
            screencast.ini.EcrireINI("SCREENSHOT", "DEFAULTFORMAT", "BMP")
            screencast.ini.EcrireINI("SCREENSHOT", "ROTATE", "180")
            screencast.ini.EcrireINI("SCREENSHOT", "INVERTCOLOR", "True")
            AddDevice("SHOT2")
            Dim form As screencast.main = StartMain()
            TakeShot(form, 1)
            Assert.Equal({"screenshot.bmp"}, Shots())
            Dim shot As Bitmap = Load("screenshot.bmp")
            ' The first two bytes are the BMP signature, which shows the file is encoded as BMP
            ' and not only named .bmp.
            Assert.Equal("BM", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(screencast.vars.DEFAULTOUTPUT_SCREENSHOT, "screenshot.bmp")), 0, 2))
            ' Turned half a turn, the blue left half stands at the right; red and blue swap.
            Assert.Equal(Color.FromArgb(255, 10, 30, 200).ToArgb(), shot.GetPixel(5, 30).ToArgb())
            ' Worked example: a half turn sends x to 39 - x. So x 5 comes from x 34, red
            ' (200,30,10), which the swap turns into (10,30,200). And x 34 comes from x 5, blue
            ' (0,0,255), which becomes (255,0,0).
            Assert.Equal(Color.FromArgb(255, 255, 0, 0).ToArgb(), shot.GetPixel(34, 30).ToArgb())
            ' A quarter turn stands the 40x60 screen on its side, whole: the blue left half on top.
            screencast.vars.DEFAULT_SCREENSHOT_ROTATE = "90"
            ' The rotation is changed on the shared variable, not in Config.ini, and it applies to
            ' the next shot without restarting the form; the colour swap stays on.
            TakeShot(form, 2)
            shot = Load("screenshot_1.bmp")
            ' Worked example: a quarter turn sends (x, y) to (59 - y, x). Rows 0 to 19 therefore
            ' come from the blue columns, swapped to (255,0,0), and rows 20 to 39 come from the
            ' red ones, swapped to (10,30,200).
            Assert.Equal(New Size(60, 40), shot.Size)
            Assert.Equal(Color.FromArgb(255, 255, 0, 0).ToArgb(), shot.GetPixel(30, 5).ToArgb())
            Assert.Equal(Color.FromArgb(255, 10, 30, 200).ToArgb(), shot.GetPixel(30, 34).ToArgb())
             End Sub)
    End Sub

    <Fact>
    Public Sub WithoutScreencapTheFramebufferIsConvertedByFfmpeg()
        OnUi(Sub()
            ' The device has only screenrecord and no screencap. The picture checked below is
            ' 480x800, not 40x60, so its colours are tested by ranges rather than exact values.
            AddDevice("FB1", tools:="screenrecord")
            Dim form As screencast.main = StartMain()
            TakeShot(form, 1)
            Dim shot As Bitmap = Load("screenshot.png")
            Assert.Equal(New Size(480, 800), shot.Size)
            Dim red As Color = shot.GetPixel(400, 400)
            ' x 400 must fall in the red part and x 100 in the blue part, as in the device's own
            ' screen.
            Assert.True(red.R > 180 AndAlso red.B < 40, red.ToString())
            Assert.True(shot.GetPixel(100, 400).B > 200)
             End Sub)
    End Sub

    <Fact>
    Public Sub AScreenThatIsOffIsWokenBeforeTheShot()
        OnUi(Sub()
            ' The device starts with screen=off; its device.txt records what the program changes
            ' on it.
            Dim folder As String = AddDevice("WAKE1", screenOn:=False)
            Dim form As screencast.main = StartMain()
            ' The screen is woken after the form starts, before any shot is asked for.
            PumpUntil(Function() File.ReadAllText(Path.Combine(folder, "device.txt")).Contains("screen=on"))
            TakeShot(form, 1)
            Assert.Equal(Color.FromArgb(255, 200, 30, 10).ToArgb(), Load("screenshot.png").GetPixel(30, 30).ToArgb())
            Assert.Contains("stayon=usb", File.ReadAllText(Path.Combine(folder, "device.txt")))
             End Sub)
    End Sub

    <Fact>
    Public Sub MirroringDrawsShotsUntilClearedAndSavesOnlyTheFirst()
        OnUi(Sub()
            AddDevice("MIRROR1")
            Dim form As screencast.main = StartMain()
            WaitReady(form)
        ' Ticking the box alone sets the shared mirroring flag.
        form.infoPanelCtl.CheckBox1.Checked = True
            Assert.True(screencast.vars.mirroring)
            form.infoPanelCtl.btnTakeScreenShot.PerformClick()
            Dim drawn As New List(Of Image)
            ' Images are compared by reference, so each new Image object placed in PictureBox2
            ' counts once. Three of them show that the preview keeps being redrawn after a single
            ' click.
            PumpUntil(Function()
                          If form.PictureBox2.Image IsNot Nothing AndAlso Not drawn.Contains(form.PictureBox2.Image) Then drawn.Add(form.PictureBox2.Image)
                          Return drawn.Count >= 3
                      End Function)
            form.infoPanelCtl.CheckBox1.Checked = False
            PumpUntil(Function() form.infoPanelCtl.btnTakeScreenShot.Enabled)
            ' However many frames were drawn, one click while mirroring writes exactly one file.
            Assert.Equal({"screenshot.png"}, Shots())
             End Sub)
    End Sub

    <Fact>
    Public Sub NamesAreCleanedAndMadeUnique()
        OnUi(Sub()
            ' Each character between a and b is removed rather than replaced, and an empty name
            ' stays empty.
            Assert.Equal("ab", screencast.stringTools.replaceWrongCharacters("a\/:*?""<>|#{}%~&b"))
            Assert.Equal("", screencast.stringTools.replaceWrongCharacters(""))
            Dim stem As String = Path.Combine(Home, "clip")
            Assert.Equal(stem & ".mp4", screencast.stringTools.FindCorrectName(stem & ".mp4"))
            File.WriteAllText(stem & ".mp4", "")
            File.WriteAllText(stem & "_1.mp4", "")
            ' Worked example: with clip.mp4 and clip_1.mp4 present, the first free suffix is _2; a
            ' name that is free comes back unchanged.
            Assert.Equal(stem & "_2.mp4", screencast.stringTools.FindCorrectName(stem & ".mp4"))
             End Sub)
    End Sub
End Class
