''' <summary>
''' Restores the window held in HIDEwin.CurrentWindow once the typed text matches its password. Each
''' keystroke swaps C1's image and shows CONFIRM only on a match. CONFIRM then restores the window,
''' drops it from HIDEwin.HiddenWinList and closes the dialog.
''' </summary>
Public Class SHOWwin

    Private Sub PasswordTB1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasswordTB1.TextChanged
        If PasswordTB1.Text = HIDEwin.CurrentWindow.Password Then
            C1.BackgroundImage = My.Resources.GC
            CONFIRM.Visible = True
        Else
            C1.BackgroundImage = My.Resources.RC
            CONFIRM.Visible = False
        End If
    End Sub

    Private Sub CONFIRM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CONFIRM.Click
        ' Ignores any click that arrives while the button is hidden, so only a matching password
        ' restores the window.
        If CONFIRM.Visible = False Then
            Exit Sub
        End If
        HIDEwin.CurrentWindow.Show()
        HIDEwin.HiddenWinList.Remove(HIDEwin.CurrentWindow)
        Me.Close()
    End Sub

    Private Sub CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANCEL.Click
        Me.Close()
    End Sub

    Private Sub SHOWwin_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Centers the dialog on the primary working area; for example, width 1920 and form width
        ' 400 give Left 760.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
    End Sub
End Class
