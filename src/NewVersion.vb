''' <summary>
''' Lets the user download and run a newer installer. Clicking the first button deletes any earlier
''' copy of the setup file, disables itself and starts a fileDownloader whose events drive the form.
''' The size event sets the progress bar's range, and progress events move the bar and update the
''' status label. Completion launches the downloaded setup and exits the application, while a
''' failure shows the error and closes the form. The second button cancels any running download and
''' closes with Cancel.
''' </summary>
Public Class NewVersion
    ''' <summary>
    ''' WithEvents binds the Handles clauses below to whichever downloader is assigned here; it
    ''' stays Nothing until the first button is clicked.
    ''' </summary>
    Private WithEvents mDownloader As fileDownloader

    Private Sub newVersion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SimpleButton1.Text = langue.LNG_NEWVERSION_3
        Me.SimpleButton2.Text = langue.LNG_NEWVERSION_2
        Me.RibbonControl1.ApplicationCaption = langue.LNG_NEWVERSION_1
    End Sub

    Private Sub mDownloader_AmountDownloadedChanged(ByVal iNewProgress As Long) Handles mDownloader.AmountDownloadedChanged

        ' Convert.ToInt32 throws OverflowException for byte counts above Int32.MaxValue. DoEvents
        ' lets the bar and label repaint between progress events.
        ProgBar.Value = Convert.ToInt32(iNewProgress)
        LblStatus.Text = fileDownloader.FormatFileSize(iNewProgress) & " / " & fileDownloader.FormatFileSize(ProgBar.Maximum)
        Application.DoEvents()

    End Sub

    Private Sub mDownloader_FileDownloadComplete() Handles mDownloader.FileDownloadComplete

        ProgBar.Value = ProgBar.Maximum

        ' executer le setup
        ini.ShellExecLaunchFile(ini.defaultLocation & "setup_androidscreencast.exe", "", "")

        ' fermer le logiciel en entier
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Application.Exit()

        ' kill les process
        Dim Listprocesses As Process() = Process.GetProcesses()
        For i As Integer = 0 To UBound(Listprocesses)
            ' Uppercasing with a fixed culture makes the match independent of the machine's
            ' current culture.
            If Listprocesses(i).ProcessName.ToUpper(New System.Globalization.CultureInfo("fr-FR", False)) = "ANDROIDSCREENCAST" Then
                Listprocesses(i).Kill()
            End If
        Next

        ' fermer slt la fenetre
        Me.Close()

    End Sub

    Private Sub mDownloader_FileDownloadFailed(ByVal ex As System.Exception) Handles mDownloader.FileDownloadFailed
        MessageBox.Show("Error: " & ex.Message)
        Me.Close()
    End Sub

    Private Sub mDownloader_FileDownloadSizeObtained(ByVal iFileSize As Long) Handles mDownloader.FileDownloadSizeObtained

        ' Resetting to zero first makes the bar start empty for the new file, whose size becomes
        ' the maximum.
        ProgBar.Value = 0
        ProgBar.Maximum = Convert.ToInt32(iFileSize)

    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Try
            Dim sFileDownloadLocation As String = ini.defaultLocation & "setup_androidscreencast.exe"
            Dim sFileDownloadURL As String = "http://www.symenex.com/dl/setup_androidscreencast.exe"
            If (ini.FileExist(sFileDownloadLocation)) Then
                System.IO.File.Delete(sFileDownloadLocation)
            End If
            Me.SimpleButton1.Enabled = False

            mDownloader = New fileDownloader
            mDownloader.DownloadFileWithProgress(sFileDownloadURL, sFileDownloadLocation)
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        ' Nothing needs cancelling if no download was ever started.
        If (Not mDownloader Is Nothing) Then
            mDownloader.cancel()
        End If

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
