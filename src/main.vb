' Main window that finds Android devices over adb through AndroidController, shows one of five
' docked status panels inside PanelScreen, and drives screenshots, mirroring and video recording
' through a criticalADBCommand whose ShotDone, videoDone and videoRunning events are handled here.
' Device work runs on thread-pool items or dedicated threads, and each routine that touches
' controls from there checks InvokeRequired and re-enters itself on the UI thread through a
' matching delegate. The refreshing flag keeps ComboDevices selection changes from reacting while
' the list is rebuilt. Combo entries, myVectorDevices and android.ConnectedDevices share one
' order, so a combo index selects a device. main_Load builds panels and language first, then
' queues initAndroid, which fills the options and starts the first scan.
Imports AndroidLib
Imports System.Threading
Imports System.IO
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports System.Windows.Forms.Application
Imports Microsoft.VisualBasic.ApplicationServices
Imports DevExpress
Imports DevExpress.XtraTabbedMdi
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraRichEdit.Widgets
Imports DevExpress.XtraBars.Menu

Imports RegawMOD.Android


Public Class main

    ''' <summary>
    ''' These delegates let Me.Invoke call the same routine again on the UI thread when it is first
    ''' reached from a worker thread.
    ''' </summary>
    Private Delegate Sub ScanForDevicesDelegate()
    Private Delegate Sub pictureTakerDelegate()
    Private Delegate Sub activateButtonTakeScreenShotDelegate(ByVal inVal As Boolean, ByVal isVideo As Boolean)
    Private Delegate Sub activateButtonTakeVideoDelegate(ByVal inVal As Boolean, ByVal isVideo As Boolean)
    Private Delegate Sub clearComboDeviceDelegate()
    Private Delegate Sub fillOptionInformationDelegate()
    ''' <summary>
    ''' Set in initAndroid on a thread-pool thread, so it stays Nothing until that work item runs;
    ''' main_FormClosed disposes it.
    ''' </summary>
    Private android As AndroidController

    ''' <summary>
    ''' The device that adb commands target. ScanForDevices overwrites it with each listed device in
    ''' turn, and selectDevice sets it to the chosen serial afterwards.
    ''' </summary>
    Private device As Device
    Private WithEvents myConvert As FFConverter
    Private _workerThreadPictureTaker As System.Threading.Thread
    Private _workerThreadScan As System.Threading.Thread
    Private _workerThreadRecordVideo As System.Threading.Thread

    Public WithEvents connectPanelCtl As connectPanel
    Public WithEvents errorPanelCtl As errorPanel
    Public WithEvents infoPanelCtl As infoDevicePanel
    Public WithEvents autorizePanelCtl As autorizePanel
    Public WithEvents castingPanelCtl As castingPanel

    ''' <summary>
    ''' Set first thing in main_FormClosed so a screenshot finishing after close does not update the
    ''' form's controls.
    ''' </summary>
    Public closeAsked As Boolean = False
    ''' <summary>
    ''' While True, ComboDevices_SelectedIndexChanged returns at once, so clearing or refilling the
    ''' list cannot start a device selection.
    ''' </summary>
    Public refreshing As Boolean = False
    Public mImage As System.Drawing.Image
    ''' <summary>
    ''' Holds one listDevices per scanned device, added in the same order as ComboDevices items;
    ''' TimerCheckAlive_Tick searches it by serial.
    ''' </summary>
    Public myVectorDevices As New ArrayList
    ''' <summary>
    ''' Its ShotDone, videoDone and videoRunning events are handled below; setSerial must be called
    ''' before each capture.
    ''' </summary>
    Private WithEvents adbCritical As criticalADBCommand

    ''' <summary>
    ''' True while a recording runs; activateButtonTakeVideo sets it to the inverse of its inVal,
    ''' and the alive timer does nothing while it is True.
    ''' </summary>
    Private mIsRecordingVideo As Boolean = False
    ''' <summary>
    ''' Cleared before each recording and set when videoRunning reports a negative status, so
    ''' videoDone can choose the failure message.
    ''' </summary>
    Private bError As Boolean = False

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' Adds one extra extended-window-style bit to the base parameters, so every window
            ' handle created for this form carries it.
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Can be reached from the thread-pool thread in initAndroid, so it marshals to the UI thread
    ''' before touching the combo boxes.
    ''' </summary>
    Private Sub fillOptionInformation()
        If Me.infoPanelCtl.InvokeRequired = True Then
            Me.Invoke(New fillOptionInformationDelegate(AddressOf fillOptionInformation))
        Else
            ' A VB Collection is 1-based, which is why the loop below runs from 1 to Count; it
            ' holds "Original" plus 29 fixed sizes, 30 entries in all.
            Dim myCollection As New Microsoft.VisualBasic.Collection

            myCollection.Add("Original")
            myCollection.Add("128 x 96")
            myCollection.Add("176 x 144")
            myCollection.Add("240 x 176")
            myCollection.Add("320 x 176")
            myCollection.Add("320 x 240")
            myCollection.Add("352 x 240")
            myCollection.Add("352 x 288")
            myCollection.Add("368 x 208")
            myCollection.Add("384 x 288")
            myCollection.Add("416 x 176")
            myCollection.Add("480 x 272")
            myCollection.Add("480 x 320")
            myCollection.Add("560 x 304")
            myCollection.Add("608 x 336")
            myCollection.Add("624 x 352")
            myCollection.Add("640 x 368")
            myCollection.Add("640 x 384")
            myCollection.Add("640 x 480")
            myCollection.Add("704 x 480")
            myCollection.Add("704 x 576")
            myCollection.Add("720 x 406")
            myCollection.Add("720 x 432")
            myCollection.Add("720 x 480")
            myCollection.Add("720 x 576")
            myCollection.Add("768 x 576")
            myCollection.Add("960 x 528")
            myCollection.Add("960 x 720")
            myCollection.Add("1280 x 720")
            myCollection.Add("1920 x 1080")
            ' Items are appended without clearing ComboSize, so running this a second time would
            ' list every size twice.
            For i As Integer = 1 To myCollection.Count
                infoPanelCtl.ComboSize.Items.Add(myCollection.Item(i).ToString)
            Next

            infoPanelCtl.ComboAudio.Text = "No Audio"
        End If
    End Sub

    ''' <summary>
    ''' Runs as a thread-pool work item queued at the end of main_Load, so getting the controller
    ''' does not hold up form loading; ScanForDevices marshals its own work to the UI thread.
    ''' </summary>
    Private Sub initAndroid(ByVal state As Object)
        android = AndroidController.Instance
        Call fillOptionInformation()
        Call infoPanelCtl.init()
        ScanForDevices()
    End Sub

    ''' <summary>
    ''' Thread-pool entry used by the Refresh button; the state argument is not used.
    ''' </summary>
    Private Sub manualScanDevices(ByVal state As Object)
        ScanForDevices()
    End Sub

    ''' <summary>
    ''' Deletes any stale download, fetches the update file, takes its first line as a version and
    ''' every later line as description text, then deletes the file again.
    ''' </summary>
    Private Sub checkUpdate()
        Dim URL As String = "http://www.symenex.com/update/updateAndroidScreencast.txt"
        Try

            If File.Exists(ini.defaultLocation + "update.dat") = True Then
                File.Delete(ini.defaultLocation + "update.dat")
            End If

            My.Computer.Network.DownloadFile(URL, ini.defaultLocation + "update.dat")
            Dim myStreamReader As StreamReader
            Dim i As Integer
            myStreamReader = File.OpenText(ini.defaultLocation + "update.dat")
            Dim description As String = ""
            ' Example: a file of "1.1", "Fix A", "Fix B" gives myVersion "1.1" and a description
            ' of "Fix A" and "Fix B", each followed by a newline.
            i = 0
            Dim myLine As String = ""
            Dim myVersion As String = ""
            While myStreamReader.EndOfStream = False
                myLine = myStreamReader.ReadLine
                If i = 0 Then
                    myVersion = myLine
                Else
                    description += myLine + vbNewLine
                End If
                i += 1
            End While
            myStreamReader.Close()

            File.Delete(ini.defaultLocation + "update.dat")

            ' Any difference from the running ProductVersion shows the dialog, not only a higher
            ' version.
            If Not myVersion = System.Windows.Forms.Application.ProductVersion Then
                NewVersion.Owner = Me
                NewVersion.TextBox1.Text = description
                NewVersion.ShowDialog(Me)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        ' Runs before any other ini or vars call, since later reads of settings and paths go
        ' through them.
        ini.getDefaultIniPath()
        vars.retrieveVariables()
        vars.LANGUAGE = ini.LireINI("LANGUE", "VALUE", "")
        adbCritical = New criticalADBCommand()
        SplitContainer2.Panel1.BackgroundImage = My.Resources.ResourceManager.GetObject("backphone_disconnected")
        PictureBox2.Image = Nothing
        myConvert = New FFConverter
        ' All five panels are docked to fill PanelScreen and laid over each other; only
        ' connectPanelCtl starts visible, and the other routines switch between them by Visible.
        connectPanelCtl = New connectPanel
        PanelScreen.Controls.Add(connectPanelCtl)
        connectPanelCtl.Dock = System.Windows.Forms.DockStyle.Fill
        connectPanelCtl.Visible = True
        connectPanelCtl.Enabled = True

        errorPanelCtl = New errorPanel
        PanelScreen.Controls.Add(errorPanelCtl)
        errorPanelCtl.Dock = System.Windows.Forms.DockStyle.Fill
        errorPanelCtl.Visible = False


        infoPanelCtl = New infoDevicePanel
        PanelScreen.Controls.Add(infoPanelCtl)
        infoPanelCtl.Dock = System.Windows.Forms.DockStyle.Fill
        infoPanelCtl.Visible = False

        autorizePanelCtl = New autorizePanel
        PanelScreen.Controls.Add(autorizePanelCtl)
        autorizePanelCtl.Dock = System.Windows.Forms.DockStyle.Fill
        autorizePanelCtl.Visible = False

        castingPanelCtl = New castingPanel
        PanelScreen.Controls.Add(castingPanelCtl)
        castingPanelCtl.Dock = System.Windows.Forms.DockStyle.Fill
        castingPanelCtl.Visible = False

        ' Called before the chosen language is loaded: getScriptLng calls LoadLangue on every
        ' language file it finds, and the LoadLangue call below replaces that with the stored
        ' choice.
        getScriptLng()
        Dim myLanguage As String = ini.LireINI("LANGUE", "VALUE", "")
        ' An empty stored value means English. Example: a stored "Francais" becomes
        ' "Francais.txt", and the caption drops the last four characters to show "Francais".
        If myLanguage.Length = 0 Then
            myLanguage = "English.txt"
        Else
            myLanguage += ".txt"
        End If

        Me.BarListLangue.Caption = myLanguage.Substring(0, myLanguage.Length - 4)
        langue.LoadLangue(myLanguage)
        setLanguage()

        Dim myEmail As String = ini.LireINI("REGISTERED", "EMAIL", "")
        Dim myKey As String = ini.LireINI("REGISTERED", "KEY", "")
        ' When isRegistered accepts the stored pair, the premium caption is set and the purchase
        ' button hidden; otherwise the Purchase form is shown modeless, so loading carries on.
        If isRegistered(myEmail, myKey) Then
            vars.mISREGISTERED = True
            RibbonControl1.ApplicationCaption = "Android ScreenCast V1.0 - Premium"
            purchasebtn.Visibility = BarItemVisibility.Never
        Else
            Purchase.Show()
        End If

        Dim firstVisit As String = ini.LireINI("FIRSTVISIT", "VALUE", "")
        ' The stored value is written before the page is opened, so the page opens only on the
        ' first run that finds the value missing.
        If Not firstVisit = "True" Then
            ini.EcrireINI("FIRSTVISIT", "VALUE", "True")
            ini.ShellExecLaunchFile("http://www.symenex.com/setup.php?soft=AndroidScreencast", "", "")
        End If

        ' Runs synchronously on the UI thread, so a slow download delays the rest of startup;
        ' errors are swallowed inside it.
        checkUpdate()


        ThreadPool.QueueUserWorkItem(AddressOf initAndroid)



    End Sub

    ''' <summary>
    ''' Writes localized captions into the ribbon and into all five panels, so it needs the panels
    ''' from main_Load to exist; it also runs after each language switch.
    ''' </summary>
    Public Sub setLanguage()

        Me.ProgressPanelScreenShot.Caption = langue.LNG_MAIN_1
        Me.ProgressPanelScreenShot.Description = langue.LNG_MAIN_2
        Me.purchasebtn.Caption = langue.LNG_MAIN_3
        Me.BarListItem3.Caption = langue.LNG_MAIN_4
        Me.Outputdir.Caption = langue.LNG_MAIN_5
        ' Outputdir_ListItemClick depends on this order: the entry at index 0 opens the screenshot
        ' folder and the one at index 1 opens the video folder.
        Me.Outputdir.Strings.Clear()
        Me.Outputdir.Strings.Add(langue.LNG_MAIN_6)
        Me.Outputdir.Strings.Add(langue.LNG_MAIN_7)

        'autorizePanel
        Me.autorizePanelCtl.Label2.Text = langue.LNG_MAIN_16
        Me.autorizePanelCtl.Label3.Text = langue.LNG_MAIN_17
        Me.autorizePanelCtl.SimpleButton2.Text = langue.LNG_MAIN_18

        'CastPanel
        Me.castingPanelCtl.Label3.Text = langue.LNG_MAIN_19

        'connectPanel
        Me.connectPanelCtl.Label2.Text = langue.LNG_MAIN_21
        Me.connectPanelCtl.Label3.Text = langue.LNG_MAIN_22
        Me.connectPanelCtl.ButtonConnect.Text = langue.LNG_MAIN_23

        'errorPanel
        Me.errorPanelCtl.Label2.Text = langue.LNG_MAIN_51
        Me.errorPanelCtl.Label1.Text = langue.LNG_MAIN_52
        Me.errorPanelCtl.Label3.Text = langue.LNG_MAIN_53
        Me.errorPanelCtl.Label4.Text = langue.LNG_MAIN_54
        Me.errorPanelCtl.ButtonConnect.Text = langue.LNG_MAIN_23

        ' infoPanel
        Me.infoPanelCtl.LabelLAN.Text = langue.LNG_MAIN_24
        Me.infoPanelCtl.LabelOperator.Text = langue.LNG_MAIN_25
        Me.infoPanelCtl.LabelCountry.Text = langue.LNG_MAIN_26
        Me.infoPanelCtl.Label3.Text = langue.LNG_MAIN_27
        Me.infoPanelCtl.CheckBox1.Text = langue.LNG_MAIN_28
        Me.infoPanelCtl.Label9.Text = langue.LNG_MAIN_29
        Me.infoPanelCtl.Label1.Text = langue.LNG_MAIN_30
        Me.infoPanelCtl.Label7.Text = langue.LNG_MAIN_31
        Me.infoPanelCtl.Label2.Text = langue.LNG_MAIN_32
        Me.infoPanelCtl.Button6.ToolTipTitle = langue.LNG_MAIN_33
        Me.infoPanelCtl.btnTakeScreenShot.Text = langue.LNG_MAIN_34
        Me.infoPanelCtl.Label4.Text = langue.LNG_MAIN_35
        Me.infoPanelCtl.Label11.Text = langue.LNG_MAIN_36
        Me.infoPanelCtl.Label22.Text = langue.LNG_MAIN_37
        Me.infoPanelCtl.Label8.Text = langue.LNG_MAIN_38

        Me.infoPanelCtl.SimpleButton3.Text = langue.LNG_MAIN_39
        Me.infoPanelCtl.Label6.Text = langue.LNG_MAIN_31
        Me.infoPanelCtl.Label5.Text = langue.LNG_MAIN_32
        Me.infoPanelCtl.SimpleButton4.ToolTipTitle = langue.LNG_MAIN_33
        Me.infoPanelCtl.SimpleButton6.ToolTipTitle = langue.LNG_MAIN_40

        Me.Label1.Text = langue.LNG_MAIN_49
        Me.btnRefresh.Text = langue.LNG_MAIN_50

    End Sub

    ''' <summary>
    ''' Builds the language menu: the help entry always sits at index 0, followed by one entry per
    ''' .txt file in the language folder in the order Dir returns them.
    ''' </summary>
    Private Sub getScriptLng()
        Dim ScriptName As String
        ' Dir with these attribute flags also returns folders, so each name is checked with
        ' GetAttr below and folders are skipped.
        ScriptName = Dir(Application.StartupPath & "\language\", Microsoft.VisualBasic.FileAttribute.Directory Or Microsoft.VisualBasic.FileAttribute.Hidden Or Microsoft.VisualBasic.FileAttribute.System Or Microsoft.VisualBasic.FileAttribute.Archive)
        Me.BarListItem3.Strings.Add("Help us to translate")
        Do Until ScriptName = ""
            If Not ScriptName = "." And Not ScriptName = ".." Then
                If (GetAttr(Application.StartupPath & "\language\" & ScriptName) And FileAttribute.Directory) <> _
                     FileAttribute.Directory Then
                    ' Keeps names whose last three characters are "txt". Example: "Deutsch.txt"
                    ' becomes the menu entry "Deutsch" once its four-character extension is cut.
                    If Mid(ScriptName, Len(ScriptName) - 2, 3) = "txt" Then
                        langue.LoadLangue(ScriptName)
                        Me.BarListItem3.Strings.Add(ScriptName.Substring(0, ScriptName.Length - 4))
                    End If
                End If
            End If
            ScriptName = Dir()  'get the next scriptName if any
        Loop
    End Sub

    ''' <summary>
    ''' Clears mirroring so pictureTaker leaves its loop, saves settings, then aborts the worker
    ''' threads and disposes the controller.
    ''' </summary>
    Private Sub main_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        closeAsked = True
        vars.mirroring = False
        vars.saveVariables()

        If Not _workerThreadScan Is Nothing Then
            _workerThreadScan.Abort()
        End If

        If Not _workerThreadPictureTaker Is Nothing Then
            _workerThreadPictureTaker.Abort()
        End If
        If android IsNot Nothing Then
            android.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Sets refreshing around the clear so the selection handler ignores it, then switches to the
    ''' error panel.
    ''' </summary>
    Public Sub clearComboDevice()
        Try
            refreshing = True
            If Me.ComboDevices.InvokeRequired = True Then
                Me.Invoke(New clearComboDeviceDelegate(AddressOf clearComboDevice))
            Else
                Me.ComboDevices.Items.Clear()
                dealErrorConnection()
            End If
        Catch ex As Exception
        Finally
            refreshing = False
        End Try

    End Sub
    ''' <summary>
    ''' Shows the waiting panel, stops the scan and capture threads, empties the list and rescans on
    ''' the thread pool. Clearing gives SelectedIndex -1, which the selection handler ignores.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        waitingConnection()
        If Not _workerThreadScan Is Nothing Then
            _workerThreadScan.Abort()
        End If

        If Not _workerThreadPictureTaker Is Nothing Then
            _workerThreadPictureTaker.Abort()
        End If
        ComboDevices.Items.Clear()
        ThreadPool.QueueUserWorkItem(AddressOf manualScanDevices)
    End Sub

    ''' <summary>
    ''' Shows or hides the summary beside the phone image: icon, model, Android version, battery and
    ''' date.
    ''' </summary>
    Private Sub EmptyTableLayoutPanel5(ByVal inVal As Boolean)
        Me.PictureBox3.Visible = inVal
        Me.LabelModel.Visible = inVal
        Me.LabelAndroid.Visible = inVal
        Me.Label2.Visible = inVal
        Me.LabelBat.Visible = inVal
        Me.LabelDate.Visible = inVal

    End Sub
    ''' <summary>
    ''' Leaves only the error panel visible and resets the phone background; waitingConnection below
    ''' does the same with the connect panel.
    ''' </summary>
    Private Sub dealErrorConnection()
        EmptyTableLayoutPanel5(False)
        connectPanelCtl.Visible = False
        errorPanelCtl.Visible = True
        infoPanelCtl.Visible = False
        autorizePanelCtl.Visible = False
        castingPanelCtl.Visible = False
        SplitContainer2.Panel1.BackgroundImage = My.Resources.ResourceManager.GetObject("backphone_disconnected")
        PictureBox2.Image = Nothing
    End Sub

    Private Sub waitingConnection()
        EmptyTableLayoutPanel5(False)
        connectPanelCtl.Visible = True
        errorPanelCtl.Visible = False
        infoPanelCtl.Visible = False
        autorizePanelCtl.Visible = False
        castingPanelCtl.Visible = False
        SplitContainer2.Panel1.BackgroundImage = My.Resources.ResourceManager.GetObject("backphone_disconnected")
        PictureBox2.Image = Nothing
    End Sub

    ''' <summary>
    ''' Marshals the whole scan to the UI thread. With no devices it shows the error panel and
    ''' starts TimerCheckAlive; otherwise it lists every device and selects the first.
    ''' </summary>
    Public Sub ScanForDevices()
        Try
            If Me.InvokeRequired = True Then
                Me.Invoke(New ScanForDevicesDelegate(AddressOf ScanForDevices))
            Else
                ' Set before the combo is cleared and its text changed below, so those changes
                ' cannot trigger selectDevice through the selection handler.
                refreshing = True
                connectPanelCtl.Visible = False
                errorPanelCtl.Visible = False
                infoPanelCtl.Visible = False
                autorizePanelCtl.Visible = False
                castingPanelCtl.Visible = False
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim index As Integer = 0
                    Dim serial As String
                    ComboDevices.Items.Clear()
                    Me.myVectorDevices.Clear()
                    ' Combo items and myVectorDevices are filled in ConnectedDevices order.
                    ' Example: with serials A then B, combo entry 1 maps to ConnectedDevices(1),
                    ' which is B.
                    For index = 0 To android.ConnectedDevices.Count - 1
                        serial = android.ConnectedDevices(index)
                        device = android.GetConnectedDevice(serial)
                        Dim modelName As String = device.BuildProp.GetProp("ro.product.model")
                        Dim VersionName As String = device.BuildProp.GetProp("ro.build.version.release")
                        Dim manufact As String = device.BuildProp.GetProp("ro.product.manufacturer")
                        ComboDevices.Items.Add(modelName & " Android:" & VersionName & " Serial:" & serial)
                        Dim myDevice As New listDevices()
                        myDevice.serial = serial
                        myVectorDevices.Add(myDevice)

                    Next
                    If ComboDevices.Items.Count > 0 Then
                        SplitContainer2.Panel1.BackgroundImage = My.Resources.ResourceManager.GetObject("backphone_connecting")
                        PictureBox2.Image = Nothing
                        ComboDevices.Text = ComboDevices.Items(0)
                        ' Selection is done directly here because the handler is suppressed while
                        ' refreshing is True.
                        selectDevice(android.ConnectedDevices(0))
                    Else
                        dealErrorConnection()
                        If TimerCheckAlive.Enabled = False Then TimerCheckAlive.Enabled = True
                    End If
                Else
                    ComboDevices.Items.Clear()
                    TextBox1.Text = "Error - No Devices Connected"
                    dealErrorConnection()
                    If TimerCheckAlive.Enabled = False Then TimerCheckAlive.Enabled = True
                End If
            End If
        Catch ex As Exception
        Finally
            refreshing = False
        End Try
    End Sub

    ''' <summary>
    ''' Lists FileToCheck on the device; only when both it and DistantFileToInstall are reported as
    ''' "no such" (any case) does it push the local file and return True. Any other outcome returns
    ''' False.
    ''' </summary>
    Private Function checkFileExistsOrInstall(ByVal FileToCheck As String, ByVal LocalFileToInstall As String, ByVal DistantFileToInstall As String) As Boolean
        Dim AdbCommand As AdbCommand = Adb.FormAdbCommand(device, "shell", _
                                    "ls", _
                                    FileToCheck)
        Dim result As String = Adb.ExecuteAdbCommand(AdbCommand.WithTimeout(5000), False)
        If result.ToLower.Contains("no such") Then
            AdbCommand = Adb.FormAdbCommand(device, "shell", _
                                    "ls", _
                                    DistantFileToInstall)
            result = Adb.ExecuteAdbCommand(AdbCommand.WithTimeout(5000), False)
            If result.ToLower.Contains("no such") Then
                device.PushFile(LocalFileToInstall, DistantFileToInstall, -1)
                Return True
            End If
            Return False
        Else
            Return False
        End If
    End Function

    Private Sub initializeDevice()
        Dim filechecked As Boolean = False

    End Sub

    ''' <summary>
    ''' Records the serial for the alive check, shows the connecting state and runs "date" in the
    ''' device shell to test access. Any exception clears the stored serial and shows the error
    ''' panel.
    ''' </summary>
    Private Sub selectDevice(ByVal serial As String)
        Try
            vars.currentSerialSelected = serial

            initializeDevice()
            connectPanelCtl.Visible = True
            errorPanelCtl.Visible = False
            infoPanelCtl.Visible = False
            autorizePanelCtl.Visible = False
            castingPanelCtl.Visible = False
            SplitContainer2.Panel1.BackgroundImage = My.Resources.ResourceManager.GetObject("backphone_connecting")
            ' Lets the connecting panel and image paint before the blocking adb calls that follow.
            Application.DoEvents()
            PictureBox2.Image = Nothing
            device = android.GetConnectedDevice(serial)

            adbModule.createADBDirectoryStructure(device)
            Dim AdbCommand As AdbCommand = Adb.FormAdbCommand(device, "shell", "date")
            Dim res As String = Adb.ExecuteAdbCommand(AdbCommand.WithTimeout(10000), False)
            ' Only this exact message from adb selects the authorize panel. The method then
            ' returns without enabling TimerCheckAlive or starting a screenshot.
            If res = "error: device unauthorized. Please check the confirmation dialog on your device." Then
                autorizePanelCtl.Visible = True
                connectPanelCtl.Visible = False
                errorPanelCtl.Visible = False
                infoPanelCtl.Visible = False
                castingPanelCtl.Visible = False
                SplitContainer2.Panel1.BackgroundImage = My.Resources.ResourceManager.GetObject("backphone_autorize")
                Application.DoEvents()
                Exit Sub
            Else
                EmptyTableLayoutPanel5(True)
                Dim modelName As String = device.BuildProp.GetProp("ro.product.model")
                Dim VersionName As String = device.BuildProp.GetProp("ro.build.version.release")
                Dim manufact As String = device.BuildProp.GetProp("ro.product.manufacturer")
                Dim sdk As String = device.BuildProp.GetProp("ro.build.version.sdk")
                ' CInt throws when the sdk property is missing or not numeric, which ends in the
                ' catch block and the error panel.
                infoPanelCtl.labelSDKVersion.Text = "SDK CodeNumber:" & sdk & " - " + androidversion.returnVersionName(CInt(device.BuildProp.GetProp("ro.build.version.sdk")))
                infoPanelCtl.LabelLAN.Text = device.BuildProp.GetProp("dhcp.wlan0.ipaddress")
                infoPanelCtl.LabelOperator.Text = "Operator: " & device.BuildProp.GetProp("gsm.sim.operator.alpha")
                infoPanelCtl.LabelCountry.Text = "Country: " & device.BuildProp.GetProp("gsm.sim.operator.iso-country")
                ' The model label is filled only when both manufacturer and model were read.
                If Not manufact Is Nothing And Not modelName Is Nothing Then
                    LabelModel.Text = manufact.ToUpper & " " & modelName.ToUpper
                    LabelAndroid.Text = "Android V" & VersionName
                End If
                LabelBat.Text = device.Battery.Level.ToString + "%"

                If device.HasRoot Then
                    PictureBox3.Image = My.Resources.ResourceManager.GetObject("Android-icon-root")
                    infoPanelCtl.labelinfo.Text = "SuperUser: " + device.Su.Version
                Else
                    PictureBox3.Image = My.Resources.ResourceManager.GetObject("Android-icon")
                    infoPanelCtl.labelinfo.Text = "SuperUser: Device not Rooted"
                End If
                ' The date command's output doubles as the device-date label.
                LabelDate.Text = res
            End If

            autorizePanelCtl.Visible = False
            connectPanelCtl.Visible = False
            errorPanelCtl.Visible = False
            infoPanelCtl.Visible = True
            castingPanelCtl.Visible = False


            ' Starts the first capture, which also ends any capture thread left from the device
            ' selected before; the alive check is enabled after it.
            TakeScreenShot()
            TimerCheckAlive.Enabled = True

        Catch ex As Exception
            vars.currentSerialSelected = ""
            dealErrorConnection()
        End Try
    End Sub

    Private Sub tryInstallApk()
        device.InstallApk("screencast.apk", -1)
    End Sub
    Private Sub ButtonMultiple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TakeScreenShot()
    End Sub

    ''' <summary>
    ''' Returns Nothing for any failure, such as a missing or unreadable file, and drawShot then
    ''' keeps the image already shown.
    ''' </summary>
    Public Shared Function SafeImageFromFile(ByVal path As String) As System.Drawing.Image
        Try
            Using fs As New FileStream(path, FileMode.Open, FileAccess.Read)
                ' The image needs its stream for as long as it lives, so a copy is returned.
                Using img As System.Drawing.Image = System.Drawing.Image.FromStream(fs)
                    ' Copying also releases the file once the stream closes, so
                    ' adbCritical_ShotDone can move the temporary file right after drawing it.
                    Return New Bitmap(img)
                End Using
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Sends key event 26 and then "svc power stayon usb" through the device shell, each with a
    ''' 10000 ms timeout; exit codes are not checked and errors are swallowed.
    ''' </summary>
    Private Sub ActivateScreen()
        Try
            Dim AdbCommand As AdbCommand = Adb.FormAdbCommand(device, "shell", "input", "keyevent", "26")
            Dim exit_code As Integer = Adb.ExecuteAdbCommandReturnExitCode(AdbCommand.WithTimeout(10000))
            AdbCommand = Adb.FormAdbCommand(device, "shell", "svc", "power", "stayon", "usb")
            exit_code = Adb.ExecuteAdbCommandReturnExitCode(AdbCommand.WithTimeout(10000))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' False shows the progress panel and disables both capture buttons; True hides the panel and
    ''' enables them. isVideo has no effect here.
    ''' </summary>
    Public Sub activateButtonTakeScreenShot(ByVal inVal As Boolean, ByVal isVideo As Boolean)
        Try
            If Me.infoPanelCtl.btnTakeScreenShot.InvokeRequired = True Then
                Me.Invoke(New activateButtonTakeScreenShotDelegate(AddressOf activateButtonTakeScreenShot), inVal, isVideo)
            Else
                If inVal = False Then
                    SplitContainer2.Panel1.BackgroundImage = My.Resources.ResourceManager.GetObject("backphone_screenshot")
                    PictureBox2.Image = Nothing
                    ProgressPanelScreenShot.Visible = True
                Else
                    ProgressPanelScreenShot.Visible = False
                    Application.DoEvents()
                End If
                infoPanelCtl.btnTakeScreenShot.Enabled = inVal
                infoPanelCtl.SimpleButton3.Enabled = inVal
            End If
        Catch ex As Exception
        Finally
            ' This Finally also runs on the calling worker thread after Invoke returns, so
            ' refreshing is cleared there as well.
            refreshing = False
        End Try
    End Sub


    ''' <summary>
    ''' inVal False means recording has started: mIsRecordingVideo becomes True and, for video, the
    ''' casting panel replaces the info panel. Example: (False, True) shows castingPanelCtl; (True,
    ''' True) shows infoPanelCtl again.
    ''' </summary>
    Public Sub activateButtonTakeVideo(ByVal inVal As Boolean, ByVal isVideo As Boolean)
        Try
            If Me.infoPanelCtl.btnTakeScreenShot.InvokeRequired = True Then
                Me.Invoke(New activateButtonTakeVideoDelegate(AddressOf activateButtonTakeVideo), inVal, isVideo)
            Else
                mIsRecordingVideo = Not inVal
                If isVideo = False Then
                    infoPanelCtl.btnTakeScreenShot.Enabled = inVal
                    infoPanelCtl.SimpleButton3.Enabled = inVal
                Else
                    connectPanelCtl.Visible = False
                    errorPanelCtl.Visible = False
                    infoPanelCtl.Visible = inVal
                    autorizePanelCtl.Visible = False
                    castingPanelCtl.Visible = Not inVal
                End If
            End If
        Catch ex As Exception
        Finally
            refreshing = False
        End Try
    End Sub

    ''' <summary>
    ''' Setting the flag makes the next ShotDone move the temporary image into the screenshot folder
    ''' instead of leaving it in temp.
    ''' </summary>
    Private Sub infoPanelCtl_screenshotAsked() Handles infoPanelCtl.screenshotAsked
        vars.mbOptionSaveScreenShot = True
        _workerThreadPictureTaker = New System.Threading.Thread(AddressOf pictureTaker)
        _workerThreadPictureTaker.Name = "picture taker"
        _workerThreadPictureTaker.Start()
    End Sub
    Private Sub TakeScreenShot()
        ' A mirroring loop still running for the device selected before is ended first.
        If Not _workerThreadPictureTaker Is Nothing Then
            _workerThreadPictureTaker.Abort()
        End If
        _workerThreadPictureTaker = New System.Threading.Thread(AddressOf pictureTaker)
        _workerThreadPictureTaker.Name = "picture taker"
        _workerThreadPictureTaker.Start()
    End Sub

    ''' <summary>
    ''' Recording needs SDK 19 or higher; lower versions get a message and nothing starts.
    ''' </summary>
    Private Sub infoPanelCtl_screenRecordAsked() Handles infoPanelCtl.screenRecordAsked

        Dim myVersion As Integer = CInt(device.BuildProp.GetProp("ro.build.version.sdk"))
        If myVersion < 19 Then
            MsgBox(langue.LNG_MAIN_8 & ControlChars.NewLine & langue.LNG_MAIN_9)
            Exit Sub
        End If
        If vars.mISREGISTERED = True Then
            vars.mbOptionRecordVideo = True
            activateButtonTakeVideo(False, True)
            ThreadPool.QueueUserWorkItem(AddressOf videoRecorder)

        Else
            Dim Msgreturn As Long
            Msgreturn = MsgBox(langue.LNG_MAIN_10, MsgBoxStyle.YesNo, "Android Screencast")
            ' Answering No starts the recording the same way as for registered users; Yes opens a
            ' purchase page chosen by whether vars.LANGUAGE is "Francais".
            If Msgreturn = vbNo Then
                vars.mbOptionRecordVideo = True
                activateButtonTakeVideo(False, True)
                ThreadPool.QueueUserWorkItem(AddressOf videoRecorder)
            Else
                If vars.LANGUAGE = "Francais" Then
                    ini.ShellExecLaunchFile("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_HOSTED_BUTTON_ID_FR", "", "")
                Else
                    ini.ShellExecLaunchFile("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_HOSTED_BUTTON_ID_EN", "", "")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread: it binds adbCritical to the current serial, clears bError and
    ''' calls DoGetScreenVideo; exceptions are swallowed.
    ''' </summary>
    Private Sub videoRecorder(ByVal state As Object)
        vars.log = ""

        activateButtonTakeVideo(False, True)
        Try

            adbCritical.setSerial(device.SerialNumber)
            castingPanelCtl.init()
            bError = False
            adbCritical.DoGetScreenVideo(device)
            castingPanelCtl.deinit()

        Catch ex As Exception

        Finally

        End Try

    End Sub
    ''' <summary>
    ''' One pass takes a single screenshot; while vars.mirroring stays True it loops and takes the
    ''' next one. Exceptions in a pass are swallowed, and the buttons are re-enabled after every
    ''' pass.
    ''' </summary>
    Private Sub pictureTaker()

        While True
            vars.log = ""
            activateButtonTakeScreenShot(False, False)
            Dim myDisplayOn As String
            Dim mypms As String
            Dim myPowerState As String
            Dim myDisplayPowerState As String
            Try


                ' dumpsys power output differs between Android versions, so three formats are
                ' tried in turn: mScreenOn, then mPowerState, then "Display Power". When the one
                ' found says the screen is off, ActivateScreen wakes it.
                Dim AdbCommand As AdbCommand = Adb.FormAdbCommand(device, "shell", "dumpsys", "power")
                Dim str As String = Adb.ExecuteAdbCommand(AdbCommand.WithTimeout(10000), False)
                If str.IndexOf("mScreenOn") > 0 Then

                    myDisplayOn = strExtractString(str, "mScreenOn=", vbNewLine, 1, False)
                    ' The ToLower comparison makes "False" and "false" both count as off.
                    If myDisplayOn.ToLower.CompareTo("false") = 0 Then
                        ActivateScreen()
                    End If
                ElseIf str.IndexOf("mPowerState") > 0 Then
                    myPowerState = strExtractString(str, "mPowerState=", " ", 1, False)
                    If myPowerState.ToLower.CompareTo("0") = 0 Then
                        ActivateScreen()
                    End If
                ElseIf str.IndexOf("Display Power") > 0 Then
                    myDisplayPowerState = strExtractString(str, "Display Power: state=", vbNewLine, 1, False)
                    If myDisplayPowerState.ToLower.CompareTo("off") = 0 Then
                        ActivateScreen()
                    End If
                End If
                ' The serial and colour option are set again each pass, since adbCritical is
                ' shared with the video recorder.
                adbCritical.setSerial(device.SerialNumber)
                adbCritical.setInvertColors(vars.DEFAULT_SCREENSHOT_INVERTCOLOR)
                adbCritical.DoGetScreenShot()

                If Not vars.mirroring Then
                    Exit While
                End If

            Catch ex As Exception

            Finally

            End Try

            activateButtonTakeScreenShot(True, False)

            If Not vars.mirroring Then
                Exit While
            End If
        End While
    End Sub


    ''' <summary>
    ''' A Nothing image leaves the previous frame on screen.
    ''' </summary>
    Private Sub drawShot(ByVal myImage As System.Drawing.Image)
        If myImage Is Nothing Then Exit Sub
        Try
            PictureBox2.Image = myImage
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' This handler and the two that follow behave the same: an empty list starts a new scan,
    ''' otherwise the device at the combo's selected index is selected again.
    ''' </summary>
    Private Sub autorizePanelCtl_connectAsked() Handles autorizePanelCtl.connectAsked
        Try
            If ComboDevices.Items.Count = 0 Then
                ScanForDevices()
            Else
                selectDevice(android.ConnectedDevices(ComboDevices.SelectedIndex))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub errorPanelCtl_connectAsked() Handles errorPanelCtl.connectAsked
        Try
            If ComboDevices.Items.Count = 0 Then
                ScanForDevices()
            Else
                selectDevice(android.ConnectedDevices(ComboDevices.SelectedIndex))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub connectPanelCtl_connectAsked() Handles connectPanelCtl.connectAsked
        Try
            If ComboDevices.Items.Count = 0 Then
                ScanForDevices()
            Else
                selectDevice(android.ConnectedDevices(ComboDevices.SelectedIndex))
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Skipped while recording. Otherwise it finds the selected serial among the scanned devices
    ''' and, if adb no longer reports it connected, stops the timer and rescans.
    ''' </summary>
    Private Sub TimerCheckAlive_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheckAlive.Tick
        Try
            If mIsRecordingVideo = False Then

                If myVectorDevices.Count = 0 Then
                    Exit Sub
                End If
                For i As Integer = 0 To myVectorDevices.Count - 1
                    If vars.currentSerialSelected = myVectorDevices(i).serial Then
                        Dim bConnected As Boolean = android.IsDeviceConnected(myVectorDevices(i).serial)
                        If bConnected = False Then
                            ' The timer is stopped before rescanning so later ticks cannot start
                            ' another scan; ScanForDevices or selectDevice enables it again.
                            TimerCheckAlive.Enabled = False
                            ScanForDevices()
                            Exit For
                        End If
                    End If

                Next

            End If
        Catch ee As Exception
            ' Any error stops the alive check for good until a scan or selection restarts it, and
            ' shows the message.
            TimerCheckAlive.Enabled = False
            MsgBox(ee.Message)
        End Try
    End Sub

    Private Sub purchase_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles purchasebtn.ItemClick
        Purchase.ShowDialog()
    End Sub

    ''' <summary>
    ''' Raised once the screenshot has been written to the temporary file in ini.TempPath, named
    ''' sc_tmp plus the lower-case format extension.
    ''' </summary>
    Private Sub adbCritical_ShotDone() Handles adbCritical.ShotDone
        ' The last mirror shot can end after the window has closed; its controls are then left alone.
        If Not closeAsked Then
            activateButtonTakeScreenShot(True, False)
            drawShot(SafeImageFromFile(ini.TempPath + "sc_tmp." + vars.DEFAULT_SCREENSHOT_FORMAT.ToLower))
        End If

        ' The move runs after drawing, since SafeImageFromFile reads the same temporary path;
        ' FindCorrectName picks the target name in the output folder.
        If vars.mbOptionSaveScreenShot = True Then
            File.Move(ini.TempPath + "sc_tmp." + vars.DEFAULT_SCREENSHOT_FORMAT.ToLower, FindCorrectName(vars.DEFAULTOUTPUT_SCREENSHOT + replaceWrongCharacters(vars.DEFAULT_SCREENSHOT_NAME) + "." + vars.DEFAULT_SCREENSHOT_FORMAT.ToLower))
            vars.mbOptionSaveScreenShot = False
        End If
    End Sub

    ''' <summary>
    ''' Restores the info panel and buttons, which also clears mIsRecordingVideo so the alive check
    ''' resumes, then reports failure if videoRunning flagged an error.
    ''' </summary>
    Private Sub adbCritical_videoDone() Handles adbCritical.videoDone
        activateButtonTakeVideo(True, True)
        castingPanelCtl.PictureBox1.BackgroundImage = My.Resources.ResourceManager.GetObject("media-record-hi")
        If bError = True Then
            MsgBox(langue.LNG_MAIN_11, MsgBoxStyle.Exclamation, "Android Screencast")
        Else
            If vars.mISREGISTERED Then
                MsgBox(langue.LNG_MAIN_12, vbInformation, "Android Screencast")
            Else
                MsgBox(langue.LNG_MAIN_12 & ControlChars.NewLine & langue.LNG_MAIN_13, vbInformation, "Android Screencast")
            End If

        End If
    End Sub
    ''' <summary>
    ''' A positive status ends the casting display and shows the final title; zero or negative only
    ''' updates the status line. Called from adbCritical events, so it marshals to the UI thread.
    ''' </summary>
    Private Sub modifyText(ByVal instatus As Integer, ByVal statusText As String)
        If Me.castingPanelCtl.Label2.InvokeRequired = True Then
            Me.Invoke(New modifyTextDelegate(AddressOf modifyText), instatus, statusText)
        Else
            If instatus > 0 Then
                castingPanelCtl.deinit()
                castingPanelCtl.Label2.Text = langue.LNG_MAIN_14
                castingPanelCtl.Label3.Text = statusText
            Else
                castingPanelCtl.Label3.Text = statusText
            End If
        End If
    End Sub
    ''' <summary>
    ''' Passes status 1 so modifyText takes its closing branch before the recorder is asked to stop;
    ''' videoDone then restores the panels.
    ''' </summary>
    Private Sub castingPanelCtl_stopRecordAsked() Handles castingPanelCtl.stopRecordAsked
        castingPanelCtl.PictureBox1.BackgroundImage = My.Resources.ResourceManager.GetObject("gears_animated_3")
        castingPanelCtl.deinit()
        modifyText(1, langue.LNG_MAIN_15)
        adbCritical.DoStopVideoRecorder()
    End Sub
    ''' <summary>
    ''' A negative status marks the recording as failed for adbCritical_videoDone.
    ''' </summary>
    Private Sub adbCritical_videoRunning(ByVal status As Integer, ByVal statusTxt As String) Handles adbCritical.videoRunning

        modifyText(status, statusTxt)
        If status < 0 Then bError = True

    End Sub


    Private Delegate Sub modifyTextDelegate(ByVal instatus As Integer, ByVal statusText As String)

    Private Sub BarButtonItem7_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem7.ItemClick
        ini.ShellExecLaunchFile("www.symenex.com", "", "")
    End Sub

    ''' <summary>
    ''' Index 0 is the screenshot folder and any other index the video folder, matching the order
    ''' setLanguage adds the entries in.
    ''' </summary>
    Private Sub Outputdir_ListItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ListItemClickEventArgs) Handles Outputdir.ListItemClick
        If e.Index = 0 Then
            ini.ShellExecLaunchFile(vars.DEFAULTOUTPUT_SCREENSHOT, vars.DEFAULTOUTPUT_SCREENSHOT, "")
        Else
            ini.ShellExecLaunchFile(vars.DEFAULTOUTPUT_VIDEO, vars.DEFAULTOUTPUT_VIDEO, "")
        End If
    End Sub

    ''' <summary>
    ''' Index 0 is the help entry added first by getScriptLng; any other entry is a language name.
    ''' </summary>
    Private Sub BarListItem3_ListItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ListItemClickEventArgs) Handles BarListItem3.ListItemClick
        If e.Index = 0 Then
            MsgBox("You can help us by translating this software in your own language!" & vbNewLine & "Please look into the 'Language' directory in the application's path. take the English.txt file and tranlate it. Please send your translated file to keerbydroid@gmail.com")
            Exit Sub
        End If

        ' Example: choosing "Deutsch" loads "Deutsch.txt", stores "Deutsch" as the language
        ' setting and relabels every control.
        Me.BarListItem3.Caption = Me.BarListItem3.Strings(e.Index)
        vars.LANGUAGE = Me.BarListItem3.Caption
        langue.LoadLangue(Me.BarListItem3.Caption + ".txt")
        ini.EcrireINI("LANGUE", "VALUE", Me.BarListItem3.Caption)
        setLanguage()
    End Sub


    Private Sub BarButtonItem14_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem14.ItemClick
        About.ShowDialog()
    End Sub

    ''' <summary>
    ''' Ignored while the list is being rebuilt or when nothing is selected; otherwise the combo
    ''' index picks the serial from ConnectedDevices, which shares the combo's order.
    ''' </summary>
    Private Sub ComboDevices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDevices.SelectedIndexChanged
        If refreshing = True Then Exit Sub
        If ComboDevices.SelectedIndex < 0 Then Exit Sub
        SplitContainer2.Panel1.BackgroundImage = My.Resources.ResourceManager.GetObject("backphone_connecting")
        PictureBox2.Image = Nothing
        selectDevice(android.ConnectedDevices(ComboDevices.SelectedIndex))
    End Sub
End Class
