' Shows a print preview in a window that copies the main form's opacity and bounds, with zoom
' buttons, a page selector and a total-page label. The zoom level is kept in the shared g_PerZoom,
' so each change sets both the preview and the percent label from it, and the level carries over
' between openings. The page selector drives the preview's zero-based StartPage. The form closes
' with Cancel, Retry or OK so the caller can tell close, page setup and print apart.
Option Explicit On
Option Strict On

Public Class PreviewForm
    Private Sub PreviewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Opacity = MainForm1.Opacity
        Me.WindowState = FormWindowState.Normal
        With MainForm1
            Me.DesktopBounds = New Rectangle(.Location.X, .Location.Y, .Size.Width, .Size.Height)
        End With
        PrintPreviewControl.Zoom = g_PerZoom
        ' Int truncates, so a zoom of 1.255 shows as "125%".
        PerLabel.Text = CStr(Int(g_PerZoom * 100)) & "%"

        PageNUpDown.Value = 1

        Me.ActiveControl = PageNUpDown
    End Sub

    Private Sub PreviewForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim borderWidth As Integer = SystemInformation.FrameBorderSize.Width * 2
        Dim minWindowHeight As Integer = SystemInformation.MinimumWindowSize.Height
        ' minWindowHeight leaves room for the window frame and the toolbar row above the preview.
        PrintPreviewControl.Size = New Size(Me.Size.Width - borderWidth, Me.Size.Height - (minWindowHeight + PrintPreviewControl.Location.Y))
        ' When the form is narrower than 550 pixels, the selector stays where it would sit on a
        ' 550-wide form instead of following the right edge.
        If Me.Size.Width > 550 Then
            PageNUpDown.Location = New Point(Me.Size.Width - (borderWidth + PageNUpDown.Size.Width), 0)
        Else
            PageNUpDown.Location = New Point(550 - (borderWidth + PageNUpDown.Size.Width), 0)
        End If
    End Sub

    Private Sub PrintPreviewControl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PrintPreviewControl.Paint
        ' This label is refreshed on every repaint, so it follows g_PrintPage. The "#,0" format
        ' groups thousands, so 1234 shows as "1,234".
        AllPagesLabel.Text = "[全] " & Format(g_PrintPage, "#,0") & " p"
        AllPagesLabel.Visible = True
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub PlusButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusButton.Click
        ' Steps of 0.1 continue while the zoom is below 5, so the highest level reached is about
        ' 5.0.
        If g_PerZoom < 5 Then
            g_PerZoom = CDec(g_PerZoom + 0.1)
            PrintPreviewControl.Zoom = g_PerZoom
            PerLabel.Text = CStr(Int(g_PerZoom * 100)) & "%"
        End If
    End Sub

    Private Sub MinusButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinusButton.Click
        ' At 0.2, one more press gives 0.1, and then the test fails.
        If g_PerZoom > 0.1 Then
            g_PerZoom = CDec(g_PerZoom - 0.1)
            PrintPreviewControl.Zoom = g_PerZoom
            PerLabel.Text = CStr(Int(g_PerZoom * 100)) & "%"
        End If
    End Sub

    Private Sub EqualButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EqualButton.Click
        g_PerZoom = 1
        PrintPreviewControl.Zoom = g_PerZoom
        PerLabel.Text = CStr(Int(g_PerZoom * 100)) & "%"
    End Sub

    Private Sub PageSetupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupButton.Click
        DialogResult = DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub PageNUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageNUpDown.ValueChanged
        ' Resetting Value raises ValueChanged again. When g_PrintPage is 0, no upper limit
        ' applies.
        If 0 >= PageNUpDown.Value Then
            PageNUpDown.Value = 1
        ElseIf g_PrintPage > 0 And PageNUpDown.Value > g_PrintPage Then
            PageNUpDown.Value = g_PrintPage
        End If
        ' Page 3 maps to StartPage 2.
        PrintPreviewControl.StartPage = CInt(PageNUpDown.Value - 1)
    End Sub
End Class
