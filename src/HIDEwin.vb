' Runs a tray-driven tool that hides and restores other windows, optionally behind a password.
' Clicking the tray icon N1 rebuilds the Hide and Show menus from getWindowList and numbers each
' Window's MenuPosition to match its menu item. Clicking an item looks the window up by that
' position and stores it in CurrentWindow, which the Confirm and title actions on this form then
' act on. Confirm moves CurrentWindow into HiddenWinList, which ShowItemClicked and SHOWwin read
' back. The form hides itself shortly after loading and reappears only when a Hide item is picked.
Imports System.IO


Public Class HIDEwin

#Region "Events"

#Region "UI Elements"
#Region "Password"
    ''' <summary>
    ''' Set only from the password box; when true, every raw window string is written to the debug
    ''' file on each tray click.
    ''' </summary>
    Dim Debug As Boolean
    ''' <summary>
    ''' Typing a specific keyword turns Debug on and clears the box, which raises TextChanged again
    ''' and falls into the empty branch. A non-empty password shows Confirm only when the confirm
    ''' box already matches it.
    ''' </summary>
    Private Sub PasswordTB1_TextChanged() Handles PasswordTB1.TextChanged
        If PasswordTB1.Text = "DeBuGoN" Then
            Debug = True
            PasswordTB1.Text = ""
        End If

        If Not PasswordTB1.Text = "" Then
            C1.BackgroundImage = My.Resources.GC
            If ConfirmTB1.Text = PasswordTB1.Text Then
                C2.BackgroundImage = My.Resources.GC
                CONFIRM.Visible = True
            Else
                C2.BackgroundImage = My.Resources.RC
                CONFIRM.Visible = False
            End If
        Else
            C1.BackgroundImage = My.Resources.RC
            C2.BackgroundImage = My.Resources.RC
            CONFIRM.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the check above from the confirm side, so typing in either box, in any order, keeps
    ''' C2 and Confirm in step.
    ''' </summary>
    Private Sub ConfirmTB1_TextChanged() Handles ConfirmTB1.TextChanged

        If ConfirmTB1.Text = PasswordTB1.Text And Not ConfirmTB1.Text = "" Then
            C2.BackgroundImage = My.Resources.GC
            CONFIRM.Visible = True
        Else
            C2.BackgroundImage = My.Resources.RC
            CONFIRM.Visible = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Resets the fields so the next Hide pick starts blank; CurrentWindow is left as it was.
    ''' </summary>
    Private Sub CANCEL_Click() Handles CANCEL.Click
        Me.Visible = False
        PasswordTB1.Text = ""
        ConfirmTB1.Text = ""
        WindowTitle.Text = "WindowTitle"
    End Sub
#End Region

    ''' <summary>
    ''' Centres the form on the primary screen's working area whenever it is shown or hidden, e.g. a
    ''' width of 1920 and a form width of 400 give Left = 760.
    ''' </summary>
    Private Sub HIDEwin_VisibleChanged() Handles Me.VisibleChanged
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
    End Sub

    ''' <summary>
    ''' Button1 shares this handler, so the Visible test gates both buttons: nothing happens until
    ''' the passwords match or the no-password box is ticked.
    ''' </summary>
    Private Sub CONFIRM_Click() Handles CONFIRM.Click, Button1.Click

        If Not CONFIRM.Visible Then Exit Sub

        CurrentWindow.Hide()
        ' MenuPosition here is the index in HiddenWinList; the next tray click renumbers every
        ' entry anyway.
        HiddenWinList.Add(CurrentWindow)
        CurrentWindow.MenuPosition = HiddenWinList.IndexOf(CurrentWindow)

        ' With the no-password option ticked the box is empty, so no Password is assigned and
        ' ShowItemClicked restores the window directly.
        If Not PasswordTB1.Text = "" Then
            CurrentWindow.Password = PasswordTB1.Text
            MsgBox("Forgetting the password will be catastrophic.")
        End If

        CurrentWindow = Nothing
        Me.Visible = False
        PasswordTB1.Text = ""
        ConfirmTB1.Text = ""
        WindowTitle.Text = "WindowTitle"
    End Sub

    ''' <summary>
    ''' The boxes are cleared before Confirm is shown because clearing raises their TextChanged
    ''' handlers, which hide Confirm; reversing the order would leave it hidden.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged() Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            PasswordTB1.Enabled = False
            ConfirmTB1.Enabled = False
            PasswordTB1.Text = ""
            ConfirmTB1.Text = ""
            CONFIRM.Visible = True
            C2.BackgroundImage = My.Resources.GC
            C1.BackgroundImage = My.Resources.GC
        Else
            PasswordTB1.Enabled = True
            ConfirmTB1.Enabled = True
            CONFIRM.Visible = False
            C2.BackgroundImage = My.Resources.RC
            C1.BackgroundImage = My.Resources.RC
        End If
    End Sub

    ''' <summary>
    ''' Makes sure the debug file's folder exists before any tray click opens the file.
    ''' </summary>
    Private Sub HIDEwin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        timer.Interval = 100

        My.Computer.FileSystem.CreateDirectory("C:\ITTOOLS\")

        timer.Start()
    End Sub

    ''' <summary>
    ''' Fires only once: disposing the timer stops further ticks, so the form hides 100 ms after
    ''' load and only the tray icon remains.
    ''' </summary>
    Private Sub INVISIBLE() Handles timer.Tick
        Me.Visible = False
        timer.Dispose()
    End Sub
#End Region

#Region "Variables"
    Private WithEvents timer As New Timer
#End Region

#Region "Functions"
    ''' <summary>
    ''' Matches by handle, so a hidden window stays out of the Hide menu even when getWindowList
    ''' still reports it.
    ''' </summary>
    Private Function ExistInHideList(ByVal Handle As Integer) As Boolean
        For Each win As Window In HiddenWinList
            If win.Handle = Handle Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns Nothing when no entry has that position; callers pass the clicked item's index,
    ''' which equals MenuPosition as numbered in N1_MouseClick.
    ''' </summary>
    Private Function GetWindowByIndex(ByVal Index As Integer) As Window
        GetWindowByIndex = Nothing
        For Each win As Window In VisibleWinList
            If win.MenuPosition = Index Then Return win
        Next
    End Function

    Private Function GetHidWinByIndex(ByVal Index As Integer) As Window
        GetHidWinByIndex = Nothing
        For Each win As Window In HiddenWinList
            If win.MenuPosition = Index Then Return win
        Next
    End Function
#End Region

#Region "Lists"
    Protected Friend CurrentWindow As Window
    Protected Friend HiddenWinList As New List(Of Window)
    Private VisibleWinList As New List(Of Window)
#End Region

#Region "Menus"
    ''' <summary>
    ''' The item's index in its dropdown is its MenuPosition, which stays valid until the next tray
    ''' click rebuilds the lists.
    ''' </summary>
    Sub HideItemClicked(ByVal sender As ToolStripItem, ByVal e As System.EventArgs)
        CurrentWindow = GetWindowByIndex(sender.GetCurrentParent().Items.IndexOf(sender))
        Me.Visible = True
        WindowTitle.Text = CurrentWindow.Title
    End Sub

    ''' <summary>
    ''' Windows without a password are shown and dropped from the hidden list at once; the others
    ''' are handed to SHOWwin, with CurrentWindow set.
    ''' </summary>
    Sub ShowItemClicked(ByVal sender As ToolStripItem, ByVal e As System.EventArgs)
        CurrentWindow = GetHidWinByIndex(sender.GetCurrentParent().Items.IndexOf(sender))
        If CurrentWindow.Password = "" Then
            CurrentWindow.Show()
            HiddenWinList.Remove(CurrentWindow)
        Else
            SHOWwin.WindowTitle.Text = CurrentWindow.Title
            SHOWwin.Visible = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds both menus on each tray click; the debug file is recreated empty every time and
    ''' filled only when Debug is on.
    ''' </summary>
    Private Sub N1_MouseClick() Handles N1.MouseClick
        Dim sw As StreamWriter = Nothing
        Try


            Dim fs As New FileStream("C:\ITTOOLS\debugWH.txt", FileMode.Create)
            sw = New StreamWriter(fs)


            VisibleWinList.Clear()
            HideToolStripMenuItem.DropDownItems.Clear()
            ShowToolStripMenuItem.DropDownItems.Clear()

            Dim WinList As New ArrayList

            getWindowList(WinList, "")


            For Each winString As String In WinList
                If Debug Then sw.WriteLine(winString)
                ' Fields by index: 0 is passed to Window, 1 is the handle, 2 the title and 3 must
                ' read True; a short string throws and is reported by the Catch.
                Dim winProps() As String = Split(winString, "//909//", -1, CompareMethod.Text)
                If winProps(3) = "True" And Not winProps(2) = "" And Not ExistInHideList(winProps(1)) Then _
                    VisibleWinList.Add(New Window(winProps(0), CInt(winProps(1)), winProps(2)))

            Next
            Dim Index As Integer = 0

            ' Numbers each list from 0 in the same order its items are added, so an item's index
            ' always equals its window's MenuPosition.
            For Each win As Window In HiddenWinList
                ShowToolStripMenuItem.DropDownItems.Add(win.Title, Nothing, AddressOf ShowItemClicked)
                win.MenuPosition = Index
                Index += 1
            Next

            Index = 0
            For Each win As Window In VisibleWinList
                HideToolStripMenuItem.DropDownItems.Add(win.Title, Nothing, AddressOf HideItemClicked)
                win.MenuPosition = Index
                Index += 1
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Closed on the error path too, or the next click cannot open the file again.
            If sw IsNot Nothing Then sw.Close()
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click() Handles ExitToolStripMenuItem.Click
        ' Exit is refused while any window is hidden, since closing discards HiddenWinList and
        ' with it the way back to those windows.
        If HiddenWinList.Count = 0 Then
            ' A tray icon still shown when the form is disposed is removed again by its finalizer,
            ' after the message loop has ended, which fails under Mono.
            N1.Visible = False
            Me.Close()

            My.Computer.FileSystem.DeleteFile("C:\ITTOOLS\debugWH.txt")

        Else
            MsgBox("You must show all windows first!")
        End If
    End Sub

    Private Sub HideTitleToolStripMenuItem_Click() Handles HideTitleToolStripMenuItem.Click
        ' Keeps the first two characters, e.g. "Notepad" becomes "No******", or the one a title has.
        CurrentWindow.Title = Strings.Left(CurrentWindow.Title, 2) & "******"
        WindowTitle.Text = CurrentWindow.Title
    End Sub

    Private Sub CustomTitleToolStripMenuItem_Click() Handles CustomTitleToolStripMenuItem.Click
        ' Cancel gives "", which keeps the current title.
        Dim NewTitle As String = InputBox("Title:", "Custom Title", CurrentWindow.Title)
        If NewTitle = "" Then Exit Sub
        CurrentWindow.Title = NewTitle
        WindowTitle.Text = CurrentWindow.Title
    End Sub
End Class
