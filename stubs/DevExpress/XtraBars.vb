' Stand-in for DevExpress.XtraBars and its Ribbon: the bar items become Windows Forms controls on
' the status bar, and the ribbon is a caption band that gives its form the application caption.
Namespace DevExpress.XtraBars
    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs

        Public ReadOnly Property Item As BarItem

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
    End Class

    Public Class ListItemClickEventArgs
        Inherits EventArgs

        Public ReadOnly Property Index As Integer

        Public Sub New(index As Integer)
            Me.Index = index
        End Sub
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)
    Public Delegate Sub ListItemClickEventHandler(sender As Object, e As ListItemClickEventArgs)

    ''' <summary>
    ''' An item of a bar. Each link that a status bar makes of it is a control that follows the item's
    ''' Caption, Glyph and Visibility.
    ''' </summary>
    Public MustInherit Class BarItem
        Inherits System.ComponentModel.Component

        Private mCaption As String = ""
        Private mGlyph As Image
        Private mVisibility As BarItemVisibility = BarItemVisibility.Always
        Protected ReadOnly Links As New List(Of Control)

        Public Property Id As Integer
        Public Property Name As String
        Public Property Description As String
        Public Property Alignment As BarItemLinkAlignment
        Public Property PaintStyle As BarItemPaintStyle

        Public Event ItemClick As ItemClickEventHandler

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value
                UpdateLinks()
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return mGlyph
            End Get
            Set(value As Image)
                mGlyph = value
                UpdateLinks()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return mVisibility
            End Get
            Set(value As BarItemVisibility)
                mVisibility = value
                UpdateLinks()
            End Set
        End Property

        Friend Function CreateLink() As Control
            Dim link As Control = CreateLinkControl()
            link.Tag = Me
            link.AutoSize = True
            link.Margin = New Padding(3, 6, 3, 3)
            Links.Add(link)
            UpdateLink(link)
            Return link
        End Function

        Protected Overridable Function CreateLinkControl() As Control
            Dim link As New LinkLabel With {.LinkBehavior = LinkBehavior.HoverUnderline}
            AddHandler link.Click, Sub() OnClick()
            Return link
        End Function

        Protected Overridable Sub UpdateLink(link As Control)
            link.Visible = mVisibility <> BarItemVisibility.Never AndAlso mVisibility <> BarItemVisibility.OnlyInCustomizing
            ' A glyph alone shows as the image; a caption shows as text, with the glyph beside it.
            link.Text = mCaption
            If TypeOf link Is Label Then
                CType(link, Label).Image = mGlyph
                If mGlyph IsNot Nothing AndAlso mCaption.Length = 0 Then
                    link.AutoSize = False
                    link.Size = New Size(mGlyph.Width + 4, mGlyph.Height + 4)
                End If
            End If
        End Sub

        Private Sub UpdateLinks()
            For Each link As Control In Links
                UpdateLink(link)
            Next
        End Sub

        Protected Overridable Sub OnClick()
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarStaticItem
        Inherits BarItem

        ''' <summary>
        ''' Only stored: the label's alignment is left as it is, unlike DevExpress, which aligns the
        ''' item's text with it.
        ''' </summary>
        Public Property TextAlignment As StringAlignment

        Protected Overrides Function CreateLinkControl() As Control
            Return New Label()
        End Function
    End Class

    ''' <summary>A list item drops down its Strings and raises ListItemClick with the index chosen.</summary>
    Public Class BarListItem
        Inherits BarItem

        Public ReadOnly Property Strings As New StringsCollection

        Public Event ListItemClick As ListItemClickEventHandler

        Protected Overrides Sub OnClick()
            MyBase.OnClick()
            Dim menu As New ContextMenuStrip()
            For i As Integer = 0 To Strings.Count - 1
                Dim index As Integer = i
                menu.Items.Add(Strings(i), Nothing, Sub() RaiseEvent ListItemClick(Me, New ListItemClickEventArgs(index)))
            Next
            Dim link As Control = Links.Find(Function(c) c.Visible AndAlso c.IsHandleCreated)
            If link IsNot Nothing Then menu.Show(link, New Point(0, 0), ToolStripDropDownDirection.AboveRight)
        End Sub
    End Class

    Public Class StringsCollection
        Inherits System.Collections.ObjectModel.Collection(Of String)

        Public Sub AddRange(items As Object())
            For Each item As Object In items
                Add(CStr(item))
            Next
        End Sub
    End Class

    Public Class BarItems
        Inherits System.Collections.ObjectModel.Collection(Of BarItem)

        Public Sub AddRange(items As BarItem())
            For Each item As BarItem In items
                Add(item)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon
    Public Enum RibbonControlColorScheme
        [Default]
        Yellow
        Orange
    End Enum

    Public Enum RibbonControlStyle
        [Default]
        Office2007
        Office2010
    End Enum

    Public Enum ShowPageHeadersMode
        [Default]
        Show
        ShowOnMultiplePages
        Hide
    End Enum

    Public Enum RibbonQuickAccessToolbarLocation
        [Default]
        Above
        Below
        Hidden
    End Enum

    Public Class RibbonPageGroup
        Inherits System.ComponentModel.Component

        Public Property Name As String
        Public Property Text As String
    End Class

    Public Class RibbonPage
        Inherits System.ComponentModel.Component

        Public Property Name As String
        Public Property Text As String
        Public ReadOnly Property Groups As New System.Collections.Generic.List(Of RibbonPageGroup)
    End Class

    Public Class RibbonQuickAccessToolbar
        Public Property ShowCustomizeItem As Boolean
    End Class

    ''' <summary>
    ''' The ribbon: a band at the top of its form. ApplicationCaption is the form's title.
    ''' </summary>
    Public Class RibbonControl
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private mApplicationCaption As String

        ''' <summary>
        ''' Never added to any bar, so no expand or collapse button appears, whereas in DevExpress
        ''' this item minimizes and restores the ribbon.
        ''' </summary>
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem
        Public ReadOnly Property Items As New BarItems
        ''' <summary>
        ''' Pages and their groups are only kept. No tabs or groups are drawn, while a DevExpress
        ''' ribbon shows each page as a tab.
        ''' </summary>
        Public ReadOnly Property Pages As New System.Collections.Generic.List(Of RibbonPage)
        ''' <summary>
        ''' No quick access toolbar is drawn, so Toolbar and ToolbarLocation change nothing;
        ''' DevExpress shows the toolbar above or below the ribbon.
        ''' </summary>
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar
        Public Property MaxItemId As Integer
        Public Property StatusBar As RibbonStatusBar
        Public Property AutoSizeItems As Boolean
        ''' <summary>
        ''' These style settings are only stored, whereas DevExpress redraws the ribbon to match
        ''' them.
        ''' </summary>
        Public Property ColorScheme As RibbonControlColorScheme
        Public Property RibbonStyle As RibbonControlStyle
        Public Property ShowApplicationButton As DevExpress.Utils.DefaultBoolean
        Public Property ShowCategoryInCaption As Boolean
        Public Property ShowExpandCollapseButton As DevExpress.Utils.DefaultBoolean
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
        Public Property ShowToolbarCustomizeItem As Boolean
        Public Property ToolbarLocation As RibbonQuickAccessToolbarLocation

        Public Sub New()
            Dock = DockStyle.Top
        End Sub

        Public Property ApplicationCaption As String
            Get
                Return mApplicationCaption
            End Get
            Set(value As String)
                mApplicationCaption = value
                Dim form As Form = FindForm()
                If form IsNot Nothing Then form.Text = value
                Text = value
            End Set
        End Property

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If mApplicationCaption IsNot Nothing Then ApplicationCaption = mApplicationCaption
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter)
        End Sub

        ''' <summary>
        ''' Both do nothing here, while DevExpress holds back the ribbon's layout updates between
        ''' BeginInit and EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' The status bar: shows the links of its items in the order added, those aligned Right at the
    ''' right.
    ''' </summary>
    Public Class RibbonStatusBar
        Inherits Panel

        Private ReadOnly mLeft As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False}
        Private ReadOnly mRight As New FlowLayoutPanel With {.Dock = DockStyle.Right, .WrapContents = False, .AutoSize = True}

        Public ReadOnly Property ItemLinks As New BarItemLinks(Me)
        Public Property Ribbon As RibbonControl

        Public Sub New()
            Dock = DockStyle.Bottom
            Controls.Add(mLeft)
            Controls.Add(mRight)
        End Sub

        Friend Sub AddLink(item As BarItem)
            Dim target As FlowLayoutPanel = If(item.Alignment = BarItemLinkAlignment.Right, mRight, mLeft)
            target.Controls.Add(item.CreateLink())
        End Sub
    End Class

    Public Class BarItemLinks
        Private ReadOnly mBar As RibbonStatusBar

        Friend Sub New(bar As RibbonStatusBar)
            mBar = bar
        End Sub

        Public Sub Add(item As BarItem)
            mBar.AddLink(item)
        End Sub
    End Class

    ''' <summary>A form with a ribbon. With AllowDisplayRibbon False the ribbon is hidden.</summary>
    Public Class RibbonForm
        Inherits Form

        Private mRibbon As RibbonControl
        Private mAllowDisplayRibbon As Boolean = True

        ''' <summary>
        ''' Only stored, so the frame never changes, whereas DevExpress uses it to decide whether
        ''' the form's frame is drawn with glass.
        ''' </summary>
        Public Property AllowFormGlass As DevExpress.Utils.DefaultBoolean
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property StatusBar As RibbonStatusBar

        Public Property Ribbon As RibbonControl
            Get
                Return mRibbon
            End Get
            Set(value As RibbonControl)
                mRibbon = value
                If mRibbon IsNot Nothing Then mRibbon.Visible = mAllowDisplayRibbon
            End Set
        End Property

        ''' <summary>
        ''' Creates the handle before Show raises Load: Mono raises Load while it creates the handle,
        ''' before it records the handle's thread, and InvokeRequired then answers False to other threads.
        ''' </summary>
        Protected Overrides Sub SetVisibleCore(value As Boolean)
            If value AndAlso Not IsHandleCreated Then CreateHandle()
            MyBase.SetVisibleCore(value)
        End Sub

        Public Property AllowDisplayRibbon As Boolean
            Get
                Return mAllowDisplayRibbon
            End Get
            Set(value As Boolean)
                mAllowDisplayRibbon = value
                If mRibbon IsNot Nothing Then mRibbon.Visible = value
            End Set
        End Property
    End Class
End Namespace
