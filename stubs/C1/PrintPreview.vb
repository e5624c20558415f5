' Stand-in for the C1 preview control (C1.Win.C1Preview.C1PrintPreviewControl): a tool bar for paging and
' zoom over a pane that shows one page of a C1PrintDocument at a time.

Namespace C1.Win.C1Preview

    ''' <summary>Shows page StartPageIndex of Document at ZoomFactor (1 = actual size), scrolling when larger.</summary>
    Public Class C1PreviewPane
        Inherits Panel

        Public Event PageChanged As EventHandler
        Public ReadOnly Property PrinterSettings As New Printing.PrinterSettings
        Private mDoc As C1.C1Preview.C1PrintDocument
        Private mZoom As Double = 1.0
        Private mPage As Integer
        Private ReadOnly mCanvas As New PageCanvas

        Private Class PageCanvas
            Inherits Control
            Public Sub New()
                DoubleBuffered = True
                BackColor = Color.White
            End Sub
        End Class

        Public Sub New()
            AutoScroll = True
            BackColor = Color.Gray
            Controls.Add(mCanvas)
            AddHandler mCanvas.Paint, AddressOf PaintPage
        End Sub

        Public Property Document As C1.C1Preview.C1PrintDocument
            Get
                Return mDoc
            End Get
            Set(ByVal value As C1.C1Preview.C1PrintDocument)
                If mDoc IsNot Nothing Then RemoveHandler mDoc.DocumentEnded, AddressOf DocumentEnded
                mDoc = value
                If mDoc IsNot Nothing Then AddHandler mDoc.DocumentEnded, AddressOf DocumentEnded
                DocumentEnded(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property PageCount As Integer
            Get
                Return If(mDoc Is Nothing, 0, mDoc.Pages.Count)
            End Get
        End Property

        Public Property StartPageIndex As Integer
            Get
                Return mPage
            End Get
            Set(ByVal value As Integer)
                mPage = Math.Max(0, Math.Min(value, PageCount - 1))
                Refit()
            End Set
        End Property

        Public Property ZoomFactor As Double
            Get
                Return mZoom
            End Get
            Set(ByVal value As Double)
                mZoom = Math.Max(0.1, Math.Min(value, 8.0))
                Refit()
            End Set
        End Property

        Private Sub DocumentEnded(ByVal sender As Object, ByVal e As EventArgs)
            StartPageIndex = mPage
        End Sub

        Private ReadOnly Property PixelsPerMm As Single
            Get
                Return CSng(mZoom * 96 / 25.4)
            End Get
        End Property

        Private Sub Refit()
            If PageCount = 0 Then
                mCanvas.Size = Size.Empty
            Else
                With mDoc.Pages(mPage)
                    mCanvas.Size = New Size(CInt(.Width * PixelsPerMm), CInt(.Height * PixelsPerMm))
                End With
                mCanvas.Location = New Point(Math.Max(8, (ClientSize.Width - mCanvas.Width) \ 2) + AutoScrollPosition.X, 8 + AutoScrollPosition.Y)
            End If
            mCanvas.Invalidate()
            RaiseEvent PageChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnResize(ByVal eventargs As EventArgs)
            MyBase.OnResize(eventargs)
            Refit()
        End Sub

        Private Sub PaintPage(ByVal sender As Object, ByVal e As PaintEventArgs)
            If PageCount > 0 Then mDoc.DrawPage(e.Graphics, mPage, PixelsPerMm)
        End Sub
    End Class

    Public Class C1PrintPreviewControl
        Inherits UserControl

        Public ReadOnly Property PreviewPane As New C1PreviewPane With {.Dock = DockStyle.Fill}
        Private ReadOnly mBar As New ToolStrip
        Private ReadOnly mPageLbl As New ToolStripLabel
        Private ReadOnly mZoomLbl As New ToolStripLabel

        ''' <summary>
        ''' Unlike C1's preview control, whose tool bar also offers printing, page setup and export,
        ''' this stub's bar has only paging and zoom buttons.
        ''' </summary>
        Public Sub New()
            Controls.Add(PreviewPane)
            Controls.Add(mBar)
            mBar.Items.Add("|<", Nothing, Sub() PreviewPane.StartPageIndex = 0)
            mBar.Items.Add("<", Nothing, Sub() PreviewPane.StartPageIndex -= 1)
            mBar.Items.Add(mPageLbl)
            mBar.Items.Add(">", Nothing, Sub() PreviewPane.StartPageIndex += 1)
            mBar.Items.Add(">|", Nothing, Sub() PreviewPane.StartPageIndex = PreviewPane.PageCount - 1)
            mBar.Items.Add(New ToolStripSeparator)
            mBar.Items.Add("－", Nothing, Sub() PreviewPane.ZoomFactor /= 1.25)
            mBar.Items.Add(mZoomLbl)
            mBar.Items.Add("＋", Nothing, Sub() PreviewPane.ZoomFactor *= 1.25)
            AddHandler PreviewPane.PageChanged, Sub()
                                                    mPageLbl.Text = (PreviewPane.StartPageIndex + 1) & " / " & PreviewPane.PageCount
                                                    mZoomLbl.Text = CInt(PreviewPane.ZoomFactor * 100) & "%"
                                                End Sub
        End Sub

        Public Property Document As C1.C1Preview.C1PrintDocument
            Get
                Return PreviewPane.Document
            End Get
            Set(ByVal value As C1.C1Preview.C1PrintDocument)
                PreviewPane.Document = value
            End Set
        End Property
    End Class

End Namespace
