' Stand-in for DevExpress XtraEditors containers (GroupControl, PanelControl, SplitContainerControl) and XtraTab (XtraTabControl, XtraTabPage).
Namespace DevExpress.XtraEditors

    ''' <summary>A panel with a single-line border.</summary>
    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            MyBase.OnPaint(e)
        End Sub
    End Class

    ''' <summary>A panel with a border and a caption bar showing Text; child locations count from its top-left corner.</summary>
    Public Class GroupControl
        Inherits PanelControl

        Private ReadOnly Property CaptionHeight As Integer
            Get
                Return Font.Height + 6
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim area As Rectangle = MyBase.DisplayRectangle
                Return New Rectangle(area.Left + 2, area.Top + CaptionHeight, Math.Max(0, area.Width - 4), Math.Max(0, area.Height - CaptionHeight - 2))
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim caption As New Rectangle(0, 0, Width, CaptionHeight)
            e.Graphics.FillRectangle(SystemBrushes.ControlLight, caption)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, caption.Bottom - 1, Width, caption.Bottom - 1)
            caption.Inflate(-6, 0)
            TextRenderer.DrawText(e.Graphics, Text, Font, caption, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis Or TextFormatFlags.SingleLine)
            MyBase.OnPaint(e)
        End Sub
    End Class

    ''' <summary>One of the two panels of a SplitContainerControl.</summary>
    Public Class SplitGroupPanel
        Inherits Panel
    End Class

    ''' <summary>Two panels with a splitter between them. Horizontal (the default) puts them side by side;
    ''' SplitterPosition is the width (or height) of Panel1.</summary>
    Public Class SplitContainerControl
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly splitter As New Splitter()
        Private horizontalValue As Boolean = True
        Private splitterPositionValue As Integer = 100

        Public Sub New()
            Panel1 = New SplitGroupPanel()
            Panel2 = New SplitGroupPanel()
            Panel2.Dock = DockStyle.Fill
            splitter.MinSize = 0
            splitter.MinExtra = 0
            ' Docking lays out the last added first: Panel1 at the edge, then the splitter, then Panel2 filling the rest.
            Controls.Add(Panel2)
            Controls.Add(splitter)
            Controls.Add(Panel1)
            LayoutPanels()
            AddHandler splitter.SplitterMoved, AddressOf SplitterMoved
        End Sub

        Public ReadOnly Property Panel1 As SplitGroupPanel
        Public ReadOnly Property Panel2 As SplitGroupPanel
        ''' <summary>
        ''' Stored but never read in this stub, so neither panel scrolls to the focused control; in
        ''' DevExpress this makes a scrollable panel bring the active control into view.
        ''' </summary>
        Public Property AlwaysScrollActiveControlIntoView As Boolean = True

        Public Property Horizontal As Boolean
            Get
                Return horizontalValue
            End Get
            Set(ByVal value As Boolean)
                horizontalValue = value
                LayoutPanels()
            End Set
        End Property

        Public Property IsSplitterFixed As Boolean
            Get
                Return Not splitter.Enabled
            End Get
            Set(ByVal value As Boolean)
                splitter.Enabled = Not value
            End Set
        End Property

        Public Property SplitterPosition As Integer
            Get
                Return splitterPositionValue
            End Get
            Set(ByVal value As Integer)
                splitterPositionValue = value
                LayoutPanels()
            End Set
        End Property

        Private Sub LayoutPanels()
            SuspendLayout()
            If horizontalValue Then
                Panel1.Dock = DockStyle.Left
                splitter.Dock = DockStyle.Left
                splitter.Width = 6
                Panel1.Width = splitterPositionValue
            Else
                Panel1.Dock = DockStyle.Top
                splitter.Dock = DockStyle.Top
                splitter.Height = 6
                Panel1.Height = splitterPositionValue
            End If
            ResumeLayout()
        End Sub

        Private Sub SplitterMoved(ByVal sender As Object, ByVal e As SplitterEventArgs)
            splitterPositionValue = If(horizontalValue, Panel1.Width, Panel1.Height)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTab

    ''' <summary>A page of an XtraTabControl.</summary>
    Public Class XtraTabPage
        Inherits TabPage

        Public Sub New()
            UseVisualStyleBackColor = False
        End Sub
    End Class

    ''' <summary>A tab control of XtraTabPages. SelectedTabPage may be set before the pages are added;
    ''' it takes effect once they are.</summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private wantedPage As XtraTabPage

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                wantedPage = value
                If value IsNot Nothing AndAlso TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If wantedPage IsNot Nothing AndAlso e.Control Is wantedPage Then SelectedTab = wantedPage
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If wantedPage IsNot Nothing AndAlso TabPages.Contains(wantedPage) Then SelectedTab = wantedPage
        End Sub
    End Class

End Namespace
