<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class infoDevicePanel
    Inherits System.Windows.Forms.UserControl

    'UserControl1 remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.labelSDKVersion = New System.Windows.Forms.Label()
        Me.labelinfo = New System.Windows.Forms.Label()
        Me.LabelLAN = New System.Windows.Forms.Label()
        Me.LabelOperator = New System.Windows.Forms.Label()
        Me.LabelCountry = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button6 = New DevExpress.XtraEditors.SimpleButton()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.btnTakeScreenShot = New DevExpress.XtraEditors.SimpleButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboSize = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboAudio = New System.Windows.Forms.ComboBox()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(10, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(580, 20)
        Me.Label3.TabIndex = 0
        '
        'labelSDKVersion
        '
        Me.labelSDKVersion.Location = New System.Drawing.Point(10, 28)
        Me.labelSDKVersion.Name = "labelSDKVersion"
        Me.labelSDKVersion.Size = New System.Drawing.Size(290, 18)
        Me.labelSDKVersion.TabIndex = 1
        '
        'labelinfo
        '
        Me.labelinfo.Location = New System.Drawing.Point(300, 28)
        Me.labelinfo.Name = "labelinfo"
        Me.labelinfo.Size = New System.Drawing.Size(290, 18)
        Me.labelinfo.TabIndex = 2
        '
        'LabelLAN
        '
        Me.LabelLAN.Location = New System.Drawing.Point(10, 48)
        Me.LabelLAN.Name = "LabelLAN"
        Me.LabelLAN.Size = New System.Drawing.Size(190, 18)
        Me.LabelLAN.TabIndex = 3
        '
        'LabelOperator
        '
        Me.LabelOperator.Location = New System.Drawing.Point(200, 48)
        Me.LabelOperator.Name = "LabelOperator"
        Me.LabelOperator.Size = New System.Drawing.Size(200, 18)
        Me.LabelOperator.TabIndex = 4
        '
        'LabelCountry
        '
        Me.LabelCountry.Location = New System.Drawing.Point(400, 48)
        Me.LabelCountry.Name = "LabelCountry"
        Me.LabelCountry.Size = New System.Drawing.Size(190, 18)
        Me.LabelCountry.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(10, 78)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(580, 20)
        Me.Label9.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(580, 18)
        Me.Label1.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 122)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 18)
        Me.Label7.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(90, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(300, 18)
        Me.Label2.TabIndex = 9
        '
        'Button6
        '
        Me.Button6.Image = My.Resources.Resources.help16
        Me.Button6.Location = New System.Drawing.Point(560, 118)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(30, 24)
        Me.Button6.TabIndex = 10
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(10, 144)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(250, 22)
        Me.CheckBox1.TabIndex = 11
        '
        'btnTakeScreenShot
        '
        Me.btnTakeScreenShot.Image = My.Resources.Resources.camera_icon32
        Me.btnTakeScreenShot.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnTakeScreenShot.Location = New System.Drawing.Point(10, 170)
        Me.btnTakeScreenShot.Name = "btnTakeScreenShot"
        Me.btnTakeScreenShot.Size = New System.Drawing.Size(580, 50)
        Me.btnTakeScreenShot.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(10, 232)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(580, 20)
        Me.Label4.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 254)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(580, 18)
        Me.Label11.TabIndex = 14
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(10, 279)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 18)
        Me.Label22.TabIndex = 15
        '
        'ComboSize
        '
        Me.ComboSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSize.Location = New System.Drawing.Point(90, 276)
        Me.ComboSize.Name = "ComboSize"
        Me.ComboSize.Size = New System.Drawing.Size(150, 21)
        Me.ComboSize.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(260, 279)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 18)
        Me.Label8.TabIndex = 17
        '
        'ComboAudio
        '
        Me.ComboAudio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAudio.Items.AddRange(New Object() {"No Audio"})
        Me.ComboAudio.Location = New System.Drawing.Point(320, 276)
        Me.ComboAudio.Name = "ComboAudio"
        Me.ComboAudio.Size = New System.Drawing.Size(150, 21)
        Me.ComboAudio.TabIndex = 18
        '
        'SimpleButton6
        '
        Me.SimpleButton6.Image = My.Resources.Resources.help16
        Me.SimpleButton6.Location = New System.Drawing.Point(480, 274)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(30, 24)
        Me.SimpleButton6.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 304)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 18)
        Me.Label6.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(90, 304)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(300, 18)
        Me.Label5.TabIndex = 21
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Image = My.Resources.Resources.help16
        Me.SimpleButton4.Location = New System.Drawing.Point(560, 300)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(30, 24)
        Me.SimpleButton4.TabIndex = 22
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Image = My.Resources.Resources.video_camera_icon24
        Me.SimpleButton3.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.SimpleButton3.Location = New System.Drawing.Point(10, 328)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(580, 50)
        Me.SimpleButton3.TabIndex = 23
        '
        'infoDevicePanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.labelSDKVersion)
        Me.Controls.Add(Me.labelinfo)
        Me.Controls.Add(Me.LabelLAN)
        Me.Controls.Add(Me.LabelOperator)
        Me.Controls.Add(Me.LabelCountry)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.btnTakeScreenShot)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.ComboSize)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ComboAudio)
        Me.Controls.Add(Me.SimpleButton6)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.SimpleButton4)
        Me.Controls.Add(Me.SimpleButton3)
        Me.Name = "infoDevicePanel"
        Me.Size = New System.Drawing.Size(601, 389)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents labelSDKVersion As System.Windows.Forms.Label
    Friend WithEvents labelinfo As System.Windows.Forms.Label
    Friend WithEvents LabelLAN As System.Windows.Forms.Label
    Friend WithEvents LabelOperator As System.Windows.Forms.Label
    Friend WithEvents LabelCountry As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents btnTakeScreenShot As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboAudio As System.Windows.Forms.ComboBox
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton

End Class
