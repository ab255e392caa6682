' Stand-in for DevExpress (Utils, LookAndFeel, XtraEditors, XtraWaitForm): a plain Windows Forms
' replacement that keeps the settings the designers make and shows what they ask for.
Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class AppearanceObject
        ''' <summary>
        ''' Assigning a color or font here leaves Options unchanged, unlike DevExpress, which turns
        ''' the matching Use flag on. ProgressPanel below applies these colors only when the flag is
        ''' also set.
        ''' </summary>
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    Public Class UserLookAndFeel
        ''' <summary>
        ''' The skin is only stored and nothing applies it, while DevExpress restyles its controls
        ''' with the named skin.
        ''' </summary>
        Public Property SkinName As String
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class

    Public Class DefaultLookAndFeel
        Inherits System.ComponentModel.Component

        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum ImageLocation
        [Default]
        TopCenter
        TopLeft
        TopRight
        MiddleCenter
        MiddleLeft
        MiddleRight
        BottomCenter
        BottomLeft
        BottomRight
    End Enum

    ''' <summary>A button that shows its Image at ImageLocation and ToolTipTitle as its tooltip.</summary>
    Public Class SimpleButton
        Inherits Button

        Private mToolTip As ToolTip
        Private mImageLocation As ImageLocation

        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Public Property ImageLocation As ImageLocation
            Get
                Return mImageLocation
            End Get
            Set(value As ImageLocation)
                mImageLocation = value
                Dim align As ContentAlignment = ContentAlignment.MiddleCenter
                If value <> ImageLocation.Default Then
                    align = CType([Enum].Parse(GetType(ContentAlignment), value.ToString()), ContentAlignment)
                End If
                ImageAlign = align
                TextImageRelation = If(value = ImageLocation.MiddleLeft, TextImageRelation.ImageBeforeText, TextImageRelation.Overlay)
            End Set
        End Property

        ''' <summary>
        ''' Here the title is the whole tooltip text, whereas DevExpress shows ToolTipTitle as a
        ''' heading above the tooltip's own text.
        ''' </summary>
        Public Property ToolTipTitle As String
            Get
                If mToolTip Is Nothing Then Return ""
                Return mToolTip.GetToolTip(Me)
            End Get
            Set(value As String)
                If mToolTip Is Nothing Then mToolTip = New ToolTip()
                mToolTip.SetToolTip(Me, value)
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraWaitForm
    ''' <summary>A panel that draws its Caption above its Description.</summary>
    Public Class ProgressPanel
        Inherits Control

        Private mCaption As String = "Please Wait"
        Private mDescription As String = "Loading ..."

        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceCaption As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceDescription As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value
                Invalidate()
            End Set
        End Property

        Public Property Description As String
            Get
                Return mDescription
            End Get
            Set(value As String)
                mDescription = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Draws only the two texts, without the animated indicator that DevExpress shows.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.Clear(If(Appearance.Options.UseBackColor, Appearance.BackColor, BackColor))
            Dim captionFont As Font = If(AppearanceCaption.Font, Font)
            Dim half As Integer = Height \ 2
            TextRenderer.DrawText(e.Graphics, mCaption, captionFont, New Rectangle(0, 0, Width, half), If(AppearanceCaption.Options.UseForeColor, AppearanceCaption.ForeColor, ForeColor))
            TextRenderer.DrawText(e.Graphics, mDescription, If(AppearanceDescription.Font, Font), New Rectangle(0, half, Width, Height - half), If(AppearanceDescription.Options.UseForeColor, AppearanceDescription.ForeColor, ForeColor))
        End Sub
    End Class
End Namespace
