''' <summary>
''' Offers a small start window for opening work: a button that runs the main form's open routine,
''' four labels showing the most recent paths from the shared arrayrecentfiles list, and a link that
''' asks the main form for a blank sheet. Load fills the labels. A label click passes its path to
''' frmMain.openfileprelim, and the open-button click calls frmMain.openfile; both hide
''' frmFileOpenSimple before the call and close this window afterwards. The bdr flag, set by hover
''' events, picks which pen the open button's Paint handler uses, and the recent-file labels switch
''' between two fixed background colors on hover.
''' </summary>
Public Class FormFileOpenSimple
    ''' <summary>
    ''' Hover state for ButtonOpen: True between MouseEnter and MouseLeave, and read only by the
    ''' Paint handler.
    ''' </summary>
    Dim bdr As Boolean = False

    ''' <summary>
    ''' Gray border for the open button when the pointer is away.
    ''' </summary>
    Dim pn2 As New Pen(Color.FromArgb(255, 144, 144, 144), 3)
    ''' <summary>
    ''' Blue border while the pointer is over the button.
    ''' </summary>
    Dim pn1 As New Pen(Color.FromArgb(255, 51, 153, 255), 3)
    ''' <summary>
    ''' Resting background for the recent-file labels, restored on MouseLeave.
    ''' </summary>
    Dim clr2 As Color = Color.FromArgb(255, 237, 237, 237)
    ''' <summary>
    ''' Highlight background applied to a label on MouseEnter.
    ''' </summary>
    Dim clr1 As Color = Color.FromArgb(255, 190, 240, 250)

    Private Sub ButtonOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click
        frmFileOpenSimple.Hide()
        frmMain.openfile()
        Me.Close()
    End Sub


    Private Sub Recentfiles1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles1.Click
        frmFileOpenSimple.Hide()
        ' Setting the dialog's FileName first means the main form's dialog already holds the
        ' chosen path when openfileprelim runs.
        frmMain.OpenFileDialog1.FileName = arrayrecentfiles(0)
        frmMain.openfileprelim(arrayrecentfiles(0))
        Me.Close()
    End Sub


    Private Sub Recentfiles2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles2.Click
        frmFileOpenSimple.Hide()
        ' Same flow as the first label: label N always uses array index N-1.
        frmMain.OpenFileDialog1.FileName = arrayrecentfiles(1)
        frmMain.openfileprelim(arrayrecentfiles(1))
        Me.Close()
    End Sub

    Private Sub Recentfiles3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles3.Click
        frmFileOpenSimple.Hide()
        frmMain.OpenFileDialog1.FileName = arrayrecentfiles(2)
        frmMain.openfileprelim(arrayrecentfiles(2))
        Me.Close()
    End Sub

    Private Sub Recentfiles4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles4.Click
        frmFileOpenSimple.Hide()
        frmMain.OpenFileDialog1.FileName = arrayrecentfiles(3)
        frmMain.openfileprelim(arrayrecentfiles(3))
        Me.Close()
    End Sub


    Private Sub FormFileOpen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' An entry that is Nothing, or an array with fewer than four slots, throws here; the empty
        ' Catch leaves this label's designer text unchanged and moves on to the next slot.
        Try
            ' Paths longer than 38 characters keep only their tail so the file name stays visible;
            ' a 50-character path gives Substring(12), which is its last 38 characters.
            If arrayrecentfiles(0).Length > 38 Then
                Recentfiles1.Text = arrayrecentfiles(0).Substring(arrayrecentfiles(0).Length - 38)
            Else
                Recentfiles1.Text = arrayrecentfiles(0)
            End If
        Catch ex As Exception

        End Try

        Try
            If arrayrecentfiles(1).Length > 38 Then

                Recentfiles2.Text = arrayrecentfiles(1).Substring(arrayrecentfiles(1).Length - 38)
            Else
                Recentfiles2.Text = arrayrecentfiles(1)
            End If
        Catch ex As Exception

        End Try
        Try
            If arrayrecentfiles(2).Length > 38 Then

                Recentfiles3.Text = arrayrecentfiles(2).Substring(arrayrecentfiles(2).Length - 38)
            Else
                Recentfiles3.Text = arrayrecentfiles(2)
            End If
        Catch ex As Exception

        End Try
        Try
            If arrayrecentfiles(3).Length > 38 Then

                Recentfiles4.Text = arrayrecentfiles(3).Substring(arrayrecentfiles(3).Length - 38)
            Else
                Recentfiles4.Text = arrayrecentfiles(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonOpen_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpen.MouseEnter
        bdr = True
        ' Refresh forces an immediate repaint so the Paint handler picks up the new bdr value.
        ButtonOpen.Refresh()

    End Sub


    Private Sub Buttonopen_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpen.MouseLeave
        bdr = False
        ButtonOpen.Refresh()
    End Sub

    Private Sub ButtonopenPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonOpen.Paint
        ' A disabled button gets no custom border at all.
        If ButtonOpen.Enabled Then
            If bdr = True Then
                ' The rectangle starts at (1,1) and shrinks by 3, so on a 100 by 30 button it
                ' spans 97 by 27 and the thick pen stays inside the control's edges.
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, ButtonOpen.Width - 3, ButtonOpen.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, ButtonOpen.Width - 3, ButtonOpen.Height - 3))
            End If
        End If
    End Sub

    Private Sub Recentfiles1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles1.MouseEnter
        Recentfiles1.BackColor = clr1
    End Sub

    Private Sub Recentfiles1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles1.MouseLeave
        Recentfiles1.BackColor = clr2
    End Sub

    Private Sub Recentfiles2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles2.MouseEnter
        Recentfiles2.BackColor = clr1
    End Sub

    Private Sub Recentfiles2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles2.MouseLeave
        Recentfiles2.BackColor = clr2
    End Sub

    Private Sub Recentfiles3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles3.MouseEnter
        Recentfiles3.BackColor = clr1
    End Sub

    Private Sub Recentfiles3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles3.MouseLeave
        Recentfiles3.BackColor = clr2
    End Sub

    Private Sub Recentfiles4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles4.MouseEnter
        Recentfiles4.BackColor = clr1
    End Sub

    Private Sub Recentfiles4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles4.MouseLeave
        Recentfiles4.BackColor = clr2
    End Sub


    Private Sub LinkLabelOpenBlank_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelOpenBlank.LinkClicked
        ' Unlike the other actions, this one leaves the window open.
        frmMain.createblanksheet()
    End Sub

    Private Sub FormFileOpenSimple_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Each opening makes a new window with its own pens.
        pn1.Dispose()
        pn2.Dispose()
    End Sub
End Class
