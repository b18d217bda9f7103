' Stand-in for ComponentOne's print preview control (C1.Win.C1Preview.C1PrintPreviewControl), which cannot be had
' here: tool bars (file, navigation, text, search) over a page list and a view showing one page of a
' C1PrintDocument at 100 %. Open/Save (C1dx, or PDF by extension), Print, Page Setup, Reflow, page navigation and
' Find work; the other designer-placed items are there but do nothing.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports C1.C1Preview

Namespace C1.Win.C1Preview

    <Flags>
    Public Enum C1PreviewActionFlags As Long
        ''' <summary>
        ''' Only None is defined here, whereas the ComponentOne enum has a flag for each of the
        ''' preview's tool bar actions.
        ''' </summary>
        None = 0
    End Enum

    ''' <summary>Draws laid-out pages with GDI+, in points (the caller sets the scale).</summary>
    Friend Module PagePainter
        Private ReadOnly FontCache As New Dictionary(Of String, Font)

        Friend Sub Paint(g As Graphics, page As PageData)
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            For Each it As PageItem In page.Items
                Dim r As New RectangleF(CSng(it.X), CSng(it.Y), CSng(it.W), CSng(it.H))
                Select Case it.Kind
                    Case ItemKind.Text
                        Using b As New SolidBrush(it.Look.TextColor)
                            g.DrawString(it.Text, ScreenFont(it.Look), b, r.X, r.Y, StringFormat.GenericTypographic)
                        End Using
                    Case ItemKind.Fill
                        Using b As New SolidBrush(it.Color)
                            g.FillRectangle(b, r)
                        End Using
                    Case ItemKind.Frame
                        Using p As New Pen(it.Color, 0.5F)
                            g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                        End Using
                    Case ItemKind.Line
                        Using p As New Pen(it.Color, 1)
                            g.DrawLine(p, r.X, r.Y, r.Right, r.Bottom)
                        End Using
                    Case ItemKind.Image
                        g.DrawImage(it.Image, r)
                End Select
            Next
        End Sub

        Private Function ScreenFont(l As Look) As Font
            Dim key As String = String.Join("|", l.FontName, l.FontSize, l.Bold, l.Underline)
            If Not FontCache.ContainsKey(key) Then
                Dim style As FontStyle = If(l.Bold, FontStyle.Bold, FontStyle.Regular) Or If(l.Underline, FontStyle.Underline, FontStyle.Regular)
                FontCache(key) = New Font(Fonts.ScreenFamily(l), l.FontSize, style, GraphicsUnit.World)
            End If
            Return FontCache(key)
        End Function
    End Module

    ''' <summary>Shows one page of the document, scrolling when it is larger than the view.</summary>
    Public Class C1PreviewPane
        Inherits Panel
        Implements ISupportInitialize

        Private Const Gap As Integer = 12
        Private _document As C1PrintDocument
        Private _pageIndex As Integer
        Friend Event PageChanged As EventHandler

        Public Property IntegrateExternalTools As Boolean

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = SystemColors.AppWorkspace
        End Sub

        Public Property Document As C1PrintDocument
            Get
                Return _document
            End Get
            Set(value As C1PrintDocument)
                If _document IsNot Nothing Then RemoveHandler _document.PagesChanged, AddressOf OnPagesChanged
                _document = value
                If value IsNot Nothing Then AddHandler value.PagesChanged, AddressOf OnPagesChanged
                _pageIndex = 0
                OnPagesChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend ReadOnly Property PageCount As Integer
            Get
                Return If(_document Is Nothing, 0, _document.Pages.List.Count)
            End Get
        End Property

        Friend Property PageIndex As Integer
            Get
                Return _pageIndex
            End Get
            Set(value As Integer)
                _pageIndex = Math.Max(0, Math.Min(value, PageCount - 1))
                AutoScrollPosition = Point.Empty
                OnPagesChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Screen pixels per point: 100 %, or less where the page is wider than the view.</summary>
        Private Function Zoom(page As PageData) As Single
            Dim fit As Single = CSng((ClientSize.Width - 2 * Gap - SystemInformation.VerticalScrollBarWidth) / page.Width)
            Return Math.Max(0.2F, Math.Min(ScreenDpi() / 72.0F, fit))
        End Function

        Private Function ScreenDpi() As Single
            Using g As Graphics = CreateGraphics()
                Return g.DpiX
            End Using
        End Function

        Private Sub OnPagesChanged(sender As Object, e As EventArgs)
            _pageIndex = Math.Max(0, Math.Min(_pageIndex, PageCount - 1))
            If PageCount > 0 Then
                Dim page As PageData = _document.Pages.List(_pageIndex)
                AutoScrollMinSize = New Size(CInt(page.Width * Zoom(page)) + 2 * Gap, CInt(page.Height * Zoom(page)) + 2 * Gap)
            Else
                AutoScrollMinSize = Size.Empty
            End If
            Invalidate()
            RaiseEvent PageChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            OnPagesChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            _document?.EnsurePages()
            If PageCount = 0 Then Return
            Dim page As PageData = _document.Pages.List(_pageIndex)
            Dim z As Single = Zoom(page)
            Dim x As Single = Math.Max(Gap, (ClientSize.Width - CSng(page.Width) * z) / 2)
            e.Graphics.TranslateTransform(x + AutoScrollPosition.X, Gap + AutoScrollPosition.Y)
            e.Graphics.ScaleTransform(z, z)
            e.Graphics.FillRectangle(Brushes.White, 0, 0, CSng(page.Width), CSng(page.Height))
            e.Graphics.DrawRectangle(Pens.Gray, 0, 0, CSng(page.Width), CSng(page.Height))
            PagePainter.Paint(e.Graphics, page)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The page list of the navigation panel.</summary>
    Public Class C1PreviewThumbnailView
        Inherits ListBox
        ''' <summary>
        ''' Stored but never read: the list holds only "Page n" text entries, never rendered page
        ''' images as the ComponentOne thumbnail view shows.
        ''' </summary>
        Public Property UseImageAsThumbnail As Boolean
    End Class

    Public Class C1PrintPreviewControl
        Inherits Panel
        Implements ISupportInitialize

        Public Class PreviewToolBar
            Public ReadOnly Property ToolStrip As New ToolStrip() With {.Dock = DockStyle.None, .GripStyle = ToolStripGripStyle.Hidden}

            ''' <summary>The items shown when the form's designer placed none.</summary>
            Friend Overridable Function Defaults() As ToolStripItem()
                Return {}
            End Function
        End Class

        Public Class FileToolBar
            Inherits PreviewToolBar
            Public ReadOnly Property Open As New ToolStripButton("Open")
            Public ReadOnly Property Save As New ToolStripButton("Save")
            Public ReadOnly Property Print As New ToolStripButton("Print")
            Public ReadOnly Property PageSetup As New ToolStripButton("Page Setup")
            Public ReadOnly Property Reflow As New ToolStripButton("Reflow")
            Public ReadOnly Property Parameters As New ToolStripButton("Parameters")
            Public ReadOnly Property PrintLayout As New ToolStripButton("Layout")
            Public ReadOnly Property [Stop] As New ToolStripButton("Stop")

            Friend Overrides Function Defaults() As ToolStripItem()
                Return {Open, Save, Print, PageSetup, Reflow}
            End Function
        End Class

        Public Class NavigationToolBar
            Inherits PreviewToolBar
            Public ReadOnly Property NavigationPane As New ToolStripButton("Pages")
            Public ReadOnly Property GoFirst As New ToolStripButton("|<")
            Public ReadOnly Property GoPrev As New ToolStripButton("<")
            Public ReadOnly Property LblPage As New ToolStripLabel("Page")
            Public ReadOnly Property PageNo As ToolStripTextBox = New FixedWidthTextBox(40)
            Public ReadOnly Property LblOfPages As New ToolStripLabel("of 0")
            Public ReadOnly Property GoNext As New ToolStripButton(">")
            Public ReadOnly Property GoLast As New ToolStripButton(">|")
            Public ReadOnly Property HistoryPrev As New ToolStripButton("Back")
            Public ReadOnly Property HistoryNext As New ToolStripButton("Forward")
            Public Property ToolTipPageNo As String

            Friend Overrides Function Defaults() As ToolStripItem()
                Return {NavigationPane, GoFirst, GoPrev, LblPage, PageNo, LblOfPages, GoNext, GoLast}
            End Function
        End Class

        Public Class TextToolBar
            Inherits PreviewToolBar
            Public ReadOnly Property Hand As New ToolStripButton("Hand")
            Public ReadOnly Property SelectText As New ToolStripButton("Select")
            Public ReadOnly Property Find As New ToolStripButton("Find")

            Friend Overrides Function Defaults() As ToolStripItem()
                Return {Find}
            End Function
        End Class

        Public Class SearchToolBar
            Inherits PreviewToolBar
            Public ReadOnly Property SearchLabel As New ToolStripLabel("Find:")
            Public ReadOnly Property SearchText As ToolStripTextBox = New FixedWidthTextBox(120)
            Public ReadOnly Property SearchNext As New ToolStripButton("Next")
            Public ReadOnly Property SearchPrevious As New ToolStripButton("Previous")
            Public ReadOnly Property MatchCase As New ToolStripButton("Match case") With {.CheckOnClick = True}
            Public ReadOnly Property MatchWholeWord As New ToolStripButton("Whole word") With {.CheckOnClick = True}
            Public ReadOnly Property CloseSearch As New ToolStripButton("Close")

            Friend Overrides Function Defaults() As ToolStripItem()
                Return {SearchLabel, SearchText, SearchNext, SearchPrevious, MatchCase, MatchWholeWord, CloseSearch}
            End Function
        End Class

        ''' <summary>A tool strip text box of a set width (Mono sizes text boxes in tool strips to their text).</summary>
        Private Class FixedWidthTextBox
            Inherits ToolStripTextBox
            Private ReadOnly _width As Integer

            Friend Sub New(width As Integer)
                _width = width
            End Sub

            Public Overrides Function GetPreferredSize(constrainingSize As Size) As Size
                Return New Size(_width, MyBase.GetPreferredSize(constrainingSize).Height)
            End Function
        End Class

        Public Class PreviewToolBars
            Public ReadOnly Property File As New FileToolBar()
            Public ReadOnly Property Navigation As New NavigationToolBar()
            Public ReadOnly Property Text As New TextToolBar()
            Public ReadOnly Property Search As New SearchToolBar()
        End Class

        Private ReadOnly _bars As New FlowLayoutPanel() With {.Dock = DockStyle.Top, .AutoSize = True}
        Private ReadOnly _navigation As New Panel() With {.Dock = DockStyle.Left, .Width = 165}

        Public ReadOnly Property ToolBars As New PreviewToolBars()
        Public ReadOnly Property PreviewPane As New C1PreviewPane() With {.Dock = DockStyle.Fill}
        Public ReadOnly Property PreviewThumbnailView As New C1PreviewThumbnailView() With {.Dock = DockStyle.Fill}
        Public ReadOnly Property PreviewOutlineView As New TreeView()
        Public ReadOnly Property PreviewTextSearchPanel As New Panel()
        ''' <summary>
        ''' Stored but never read here, so it hides or disables nothing, while in ComponentOne the
        ''' flags set here choose which preview actions are offered.
        ''' </summary>
        Public Property AvailablePreviewActions As C1PreviewActionFlags

        Public Sub New()
            _navigation.Controls.Add(PreviewThumbnailView)
            Controls.Add(PreviewPane)
            Controls.Add(_navigation)
            Controls.Add(_bars)
            ToolBars.Search.ToolStrip.Visible = False
            _bars.Controls.AddRange({ToolBars.File.ToolStrip, ToolBars.Navigation.ToolStrip, ToolBars.Text.ToolStrip, ToolBars.Search.ToolStrip})

            AddHandler PreviewPane.PageChanged, AddressOf ShowPageState
            AddHandler PreviewThumbnailView.SelectedIndexChanged, Sub() If PreviewThumbnailView.SelectedIndex >= 0 Then PreviewPane.PageIndex = PreviewThumbnailView.SelectedIndex
            With ToolBars.File
                AddHandler .Open.Click, AddressOf OpenDocument
                AddHandler .Save.Click, AddressOf SaveDocument
                AddHandler .Print.Click, AddressOf PrintPages
                AddHandler .PageSetup.Click, AddressOf SetupPage
                AddHandler .Reflow.Click, Sub() Document?.Generate()
            End With
            With ToolBars.Navigation
                AddHandler .NavigationPane.Click, Sub() NavigationPanelVisible = Not NavigationPanelVisible
                AddHandler .GoFirst.Click, Sub() PreviewPane.PageIndex = 0
                AddHandler .GoPrev.Click, Sub() PreviewPane.PageIndex -= 1
                AddHandler .GoNext.Click, Sub() PreviewPane.PageIndex += 1
                AddHandler .GoLast.Click, Sub() PreviewPane.PageIndex = PreviewPane.PageCount - 1
                AddHandler .PageNo.KeyDown, Sub(s, e)
                                                Dim n As Integer
                                                If e.KeyCode = Keys.Enter AndAlso Integer.TryParse(ToolBars.Navigation.PageNo.Text, n) Then PreviewPane.PageIndex = n - 1
                                            End Sub
            End With
            With ToolBars.Search
                AddHandler ToolBars.Text.Find.Click, Sub() .ToolStrip.Visible = Not .ToolStrip.Visible
                AddHandler .CloseSearch.Click, Sub() .ToolStrip.Visible = False
                AddHandler .SearchNext.Click, Sub() Find(True)
                AddHandler .SearchPrevious.Click, Sub() Find(False)
            End With
        End Sub

        Public Property Document As C1PrintDocument
            Get
                Return PreviewPane.Document
            End Get
            Set(value As C1PrintDocument)
                PreviewPane.Document = value
            End Set
        End Property

        Public Property NavigationPanelVisible As Boolean
            Get
                Return _navigation.Visible
            End Get
            Set(value As Boolean)
                _navigation.Visible = value
            End Set
        End Property

        Protected Overrides Sub OnCreateControl()
            For Each bar As PreviewToolBar In {ToolBars.File, ToolBars.Navigation, ToolBars.Text, ToolBars.Search}
                If bar.ToolStrip.Items.Count = 0 Then bar.ToolStrip.Items.AddRange(bar.Defaults())
            Next
            MyBase.OnCreateControl()
        End Sub

        Private Sub ShowPageState(sender As Object, e As EventArgs)
            Dim count As Integer = PreviewPane.PageCount
            If PreviewThumbnailView.Items.Count <> count Then
                PreviewThumbnailView.Items.Clear()
                For i As Integer = 1 To count
                    PreviewThumbnailView.Items.Add("Page " & i)
                Next
            End If
            If count > 0 AndAlso PreviewThumbnailView.SelectedIndex <> PreviewPane.PageIndex Then PreviewThumbnailView.SelectedIndex = PreviewPane.PageIndex
            With ToolBars.Navigation
                .PageNo.Text = If(count = 0, "", (PreviewPane.PageIndex + 1).ToString())
                .LblOfPages.Text = "of " & count
                .GoFirst.Enabled = PreviewPane.PageIndex > 0
                .GoPrev.Enabled = .GoFirst.Enabled
                .GoNext.Enabled = PreviewPane.PageIndex < count - 1
                .GoLast.Enabled = .GoNext.Enabled
            End With
        End Sub

        ''' <summary>Goes to the next (or previous) page holding the search text.</summary>
        Private Sub Find(forward As Boolean)
            ' Only the shown page changes: the matched text is neither highlighted nor listed in
            ' PreviewTextSearchPanel, both of which the ComponentOne control does.
            Dim count As Integer = PreviewPane.PageCount
            Dim text As String = ToolBars.Search.SearchText.Text
            If count = 0 OrElse text = "" Then Return
            Dim pattern As String = Regex.Escape(text)
            If ToolBars.Search.MatchWholeWord.Checked Then pattern = "\b" & pattern & "\b"
            Dim options As RegexOptions = If(ToolBars.Search.MatchCase.Checked, RegexOptions.None, RegexOptions.IgnoreCase)
            For k As Integer = 1 To count
                Dim i As Integer = (PreviewPane.PageIndex + If(forward, k, count - k)) Mod count
                If Document.Pages.List(i).Items.Any(Function(it) it.Text IsNot Nothing AndAlso Regex.IsMatch(it.Text, pattern, options)) Then
                    PreviewPane.PageIndex = i
                    Return
                End If
            Next
        End Sub

        Private Sub OpenDocument(sender As Object, e As EventArgs)
            If Document Is Nothing Then Return
            Using dlg As New OpenFileDialog() With {.Filter = "Documents (*.c1dx;*.c1d;*.rnsr)|*.c1dx;*.c1d;*.rnsr|All Files (*.*)|*.*"}
                If dlg.ShowDialog(Me) = DialogResult.OK Then Run(Sub() Document.Load(dlg.FileName, C1DocumentFormatEnum.C1dx))
            End Using
        End Sub

        Private Sub SaveDocument(sender As Object, e As EventArgs)
            If Document Is Nothing Then Return
            Using dlg As New SaveFileDialog() With {.Filter = "Document (*.c1dx)|*.c1dx|PDF (*.pdf)|*.pdf"}
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                If dlg.FileName.ToLowerInvariant().EndsWith(".pdf") Then
                    Run(Sub() Document.Export(dlg.FileName, True))
                Else
                    Run(Sub() Document.Save(dlg.FileName, C1DocumentFormatEnum.C1dx))
                End If
            End Using
        End Sub

        Private Sub PrintPages(sender As Object, e As EventArgs)
            If PreviewPane.PageCount = 0 Then Return
            Run(Sub()
                    Using pd As New PrintDocument(), dlg As New PrintDialog() With {.Document = pd, .UseEXDialog = True}
                        Dim i As Integer = 0
                        pd.DefaultPageSettings.Landscape = Document.PageLayout.PageSettings.Landscape
                        AddHandler pd.PrintPage, Sub(s, pe)
                                                     pe.Graphics.PageUnit = GraphicsUnit.Point
                                                     pe.Graphics.TranslateTransform(-pe.PageSettings.HardMarginX * 0.72F, -pe.PageSettings.HardMarginY * 0.72F)
                                                     PagePainter.Paint(pe.Graphics, Document.Pages.List(i))
                                                     i += 1
                                                     pe.HasMorePages = i < Document.Pages.Count
                                                 End Sub
                        If dlg.ShowDialog(Me) = DialogResult.OK Then pd.Print()
                    End Using
                End Sub)
        End Sub

        Private Sub SetupPage(sender As Object, e As EventArgs)
            If Document Is Nothing Then Return
            Dim ps As C1PageSettings = Document.PageLayout.PageSettings
            Dim hundredths As Func(Of Unit, Integer) = Function(u) CInt(Document.ConvertUnit(u, UnitTypeEnum.Inch) * 100)
            Dim inches As Func(Of Integer, Unit) = Function(h) (h / 100).ToString(Globalization.CultureInfo.InvariantCulture) & "in"
            Run(Sub()
                    Dim settings As New PageSettings() With {.Landscape = ps.Landscape,
                        .Margins = New Margins(hundredths(ps.LeftMargin), hundredths(ps.RightMargin), hundredths(ps.TopMargin), hundredths(ps.BottomMargin))}
                    Using dlg As New PageSetupDialog() With {.PageSettings = settings}
                        If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                    End Using
                    ps.Landscape = settings.Landscape
                    ps.LeftMargin = inches(settings.Margins.Left)
                    ps.RightMargin = inches(settings.Margins.Right)
                    ps.TopMargin = inches(settings.Margins.Top)
                    ps.BottomMargin = inches(settings.Margins.Bottom)
                    Document.Generate()
                End Sub)
        End Sub

        ''' <summary>Runs a tool bar action, showing its error instead of failing.</summary>
        Private Sub Run(action As Action)
            Try
                action()
            Catch ex As Exception
                MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
