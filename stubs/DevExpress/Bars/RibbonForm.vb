' Stand-in for DevExpress XtraBars.Ribbon: the ribbon form (ribbon on top, status bar at the bottom) and the ribbon status bar.
Namespace DevExpress.XtraBars.Ribbon

    ''' <summary>A form whose Ribbon docks at the top and StatusBar at the bottom; item shortcuts click their items.</summary>
    Public Class RibbonForm
        Inherits DevExpress.XtraEditors.XtraForm

        Private ribbonValue As RibbonControl
        Private statusBarValue As RibbonStatusBar

        ''' <summary>
        ''' Stored but never read in this stub, so it changes nothing; in DevExpress it decides
        ''' whether the form's title bar uses the Windows glass effect.
        ''' </summary>
        Public Property AllowFormGlass As DevExpress.Utils.DefaultBoolean

        Public Property Ribbon As RibbonControl
            Get
                Return ribbonValue
            End Get
            Set(ByVal value As RibbonControl)
                ribbonValue = value
                Attach(value, DockStyle.Top)
            End Set
        End Property

        Public Property StatusBar As RibbonStatusBar
            Get
                Return statusBarValue
            End Get
            Set(ByVal value As RibbonStatusBar)
                statusBarValue = value
                Attach(value, DockStyle.Bottom)
            End Set
        End Property

        Private Sub Attach(ByVal bar As Control, ByVal edge As DockStyle)
            If bar Is Nothing Then Return
            bar.Dock = edge
            If bar.Parent IsNot Me Then
                Controls.Add(bar)
                bar.SendToBack()
            End If
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If ribbonValue IsNot Nothing AndAlso ribbonValue.ProcessShortcut(keyData) Then Return True
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

    ''' <summary>A bar at the bottom of the form showing its item links: left-aligned ones from the left, right-aligned ones from the right.</summary>
    Public Class RibbonStatusBar
        Inherits Control

        Private ReadOnly views As New List(Of Control)
        Private ReadOnly gaps As New List(Of Boolean)

        Public Sub New()
            Height = 28
            AddHandler ItemLinks.Changed, AddressOf LinksChanged
        End Sub

        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public Property Ribbon As RibbonControl

        Private Sub LinksChanged(ByVal sender As Object, ByVal e As EventArgs)
            For Each view As Control In views
                view.Dispose()
            Next
            views.Clear()
            gaps.Clear()
            For Each link As BarItemLink In ItemLinks
                Dim view As Control = BarItemViews.Create(link, BarViewStyle.Small)
                AddHandler view.Resize, Sub(s As Object, args As EventArgs) PerformLayout()
                views.Add(view)
                gaps.Add(link.BeginGroup)
                Controls.Add(view)
            Next
            PerformLayout()
        End Sub

        ''' <summary>The views are sized here; the form's automatic scaling leaves them alone.</summary>
        Protected Overrides ReadOnly Property ScaleChildren As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim left As Integer = 2
            Dim right As Integer = Width - 2
            For i As Integer = 0 To views.Count - 1
                Dim view As Control = views(i)
                Dim top As Integer = Math.Max(0, (Height - view.Height) \ 2)
                If ItemLinks(i).Item.Alignment = BarItemLinkAlignment.Right Then Continue For
                If gaps(i) Then left += 8
                view.Location = New Point(left, top)
                left += view.Width + 2
            Next
            For i As Integer = views.Count - 1 To 0 Step -1
                Dim view As Control = views(i)
                If ItemLinks(i).Item.Alignment <> BarItemLinkAlignment.Right Then Continue For
                right -= view.Width
                view.Location = New Point(right, Math.Max(0, (Height - view.Height) \ 2))
                right -= If(gaps(i), 10, 2)
            Next
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, 0, Width, 0)
        End Sub
    End Class

End Namespace
