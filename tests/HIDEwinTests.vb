''' <summary>
''' The jobs of Window Hider, run through its own forms as the tray program joins them, on the X
''' display that the user32 stand-in serves (run under Xvfb with MONO_IOMAP=all).
''' </summary>
Public Class HIDEwinTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so each test gets a freshly created main form
    ''' that has already hidden itself.
    ''' </summary>
    Private ReadOnly Hider As WindowHider.HIDEwin = Start()
    ''' <summary>
    ''' Dispose kills the xlogo processes that Open collects here.
    ''' </summary>
    Private ReadOnly Windows As New List(Of Process)
    ' The program's C:\ITTOOLS\, as MONO_IOMAP=all maps it (Exists does not map the backslashes).
    Private Const Tools As String = "C:/ITTOOLS/"
    ''' <summary>
    ''' The debug file sits inside Tools, so deleting the folder in Dispose removes it too.
    ''' </summary>
    Private Const DebugFile As String = Tools & "debugWH.txt"

    ' Creates the main form as My.Application does, shows it, and waits for it to hide itself.
    Private Shared Function Start() As WindowHider.HIDEwin
        ' Assigning Nothing to the My.Forms default instance makes the next read create a new
        ' HIDEwin instead of returning the previous test's form.
        WindowHider.My.MyProject.Forms.HIDEwin = Nothing
        Dim App As Object = WindowHider.My.MyProject.Application
        ' OnCreateMainForm and MainForm are not public, so they are reached through reflection.
        ' This is the same path the generated Sub Main takes.
        App.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(App, Nothing)
        Dim Main As Form = App.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(App)
        Main.Show()
        ' Pump gives up after five seconds without throwing. A form that never hides is caught by
        ' the first Fact's Visible check.
        Pump(Function() Not Main.Visible)
        Return Main
    End Function

    ''' <summary>
    ''' Runs after each test, so no X window, tray icon, default form or tools folder carries over
    ''' to the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Xlogo As Process In Windows
            Xlogo.Kill()
        Next
        ' After Exit the form is already disposed, and the Exit test checks the icon itself.
        If Not Hider.IsDisposed Then Hider.N1.Visible = False
        WindowHider.My.MyProject.Forms.HIDEwin = Nothing
        If IO.Directory.Exists(Tools) Then IO.Directory.Delete(Tools, True)
    End Sub

    ' Processes messages until Done, or five seconds have passed.
    Private Shared Sub Pump(ByVal Done As Func(Of Boolean))
        ' DoEvents runs the form's timers and handlers on this thread, and the 10 ms sleep keeps
        ' the loop from spinning. Callers find a timeout through their own assertions.
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Do Until Done() OrElse Watch.ElapsedMilliseconds > 5000
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ' The window list's entry for the window with this title, or Nothing.
    Private Shared Function Entry(ByVal Title As String) As String
        ' An empty class name lists windows of every class.
        Dim List As New ArrayList
        WindowHider.getWindowList(List, "")
        For Each Line As String In List
            ' Wrapping the title in separators matches only the title field. "WH Back" matches
            ' "xlogo//909//123//909//WH Back//909//True" but not the title "WH Backup".
            If Line.Contains("//909//" & Title & "//909//") Then Return Line
        Next
        Return Nothing
    End Function

    Private Shared Function Mapped(ByVal Title As String) As Boolean
        ' Throws NullReferenceException when the title is not listed. Open avoids this by checking
        ' Entry first with AndAlso.
        Return Entry(Title).EndsWith("//909//True")
    End Function

    ' Opens an X window with this title and waits until it is mapped.
    Private Sub Open(ByVal Title As String)
        ' The quotes keep a title with spaces as one xlogo argument.
        Windows.Add(Process.Start("xlogo", "-title """ & Title & """"))
        ' The window is mapped some time after the process starts, so the wait lasts until it is
        ' both listed and visible.
        Pump(Function() Entry(Title) IsNot Nothing AndAlso Mapped(Title))
    End Sub

    ' Raises the event that a click raises, through the control's own On... method.
    Private Shared Sub Raise(ByVal Target As Object, ByVal Method As String, ByVal e As EventArgs)
        ' Invoking the protected On... method fires the handlers attached to that event, just as
        ' real input would, without needing a pointer on the display.
        Target.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {e})
    End Sub

    Private Shared Sub Click(ByVal Link As Control)
        Raise(Link, "OnClick", EventArgs.Empty)
    End Sub

    Private Sub TrayClick()
        ' A single right click at 0,0. As the Facts show, this makes the form rebuild its Hide and
        ' Show submenus.
        Raise(Hider.N1, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
    End Sub

    Private Shared Function Listed(ByVal Menu As ToolStripMenuItem) As List(Of String)
        ' Item texts come back in menu order, as of the last TrayClick.
        Return Menu.DropDownItems.Cast(Of ToolStripItem)().Select(Function(Item) Item.Text).ToList()
    End Function

    ' Clicks the tray icon, opens its menu and Menu, then clicks the item with this title.
    Private Sub Pick(ByVal Menu As ToolStripMenuItem, ByVal Title As String)
        TrayClick()
        ' The menu and its submenu are shown before clicking, as a user would open them.
        Hider.CM1.Show(0, 0)
        Menu.ShowDropDown()
        ' First throws when no item has this title, so a missing entry fails the test at the pick.
        Menu.DropDownItems.Cast(Of ToolStripItem)().First(Function(Item) Item.Text = Title).PerformClick()
    End Sub

    ' Runs Action, closing each message box that it opens and handing any other modal dialog to
    ' Reply, which must close it; returns the messages shown.
    Private Shared Function Answering(ByVal Action As Action, Optional ByVal Reply As Action(Of Form) = Nothing) As List(Of String)
        ' Action runs a modal loop that blocks this method, but the timer still ticks on the UI
        ' thread and can answer the dialogs that Action opens.
        Dim Said As New List(Of String)
        Using Tick As New Timer With {.Interval = 50}
            AddHandler Tick.Tick, Sub()
                                      For Each Dialog As Form In Application.OpenForms
                                          If Not Dialog.Modal Then Continue For
                                          ' Message boxes are told apart by a private msgbox_text
                                          ' field. Any other modal form goes to Reply, which
                                          ' throws NullReferenceException if Reply was left as
                                          ' Nothing.
                                          Dim Message As FieldInfo = Dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                          If Message Is Nothing Then
                                              Reply(Dialog)
                                          Else
                                              Said.Add(Message.GetValue(Dialog))
                                              Dialog.Close()
                                          End If
                                          ' Only one dialog is handled per tick because closing
                                          ' one changes OpenForms during the loop. Any further
                                          ' dialog is handled on a later tick.
                                          Exit For
                                      Next
                                  End Sub
            Tick.Start()
            ' Action runs synchronously, and the Using block disposes the timer once it returns. A
            ' box opened after that is not answered.
            Action()
        End Using
        Return Said
    End Function

    ' Opens a window with this title and picks it under the tray's Hide menu, which opens the dialog.
    Private Sub OpenDialog(ByVal Title As String)
        Open(Title)
        ' As the Facts show, picking a title under Hide opens the dialog for that window.
        Pick(Hider.HideToolStripMenuItem, Title)
    End Sub

    ' Hides the window through the tray's Hide menu and the dialog, with No Password when Password is "".
    Private Function Hide(ByVal Title As String, ByVal Password As String) As List(Of String)
        OpenDialog(Title)
        ' Either way CONFIRM becomes visible, which is the only time its click hides the window.
        If Password = "" Then
            Hider.CheckBox1.Checked = True
        Else
            Hider.PasswordTB1.Text = Password
            Hider.ConfirmTB1.Text = Password
        End If
        ' The returned list holds any warning shown by the click, and is empty when there is none.
        Return Answering(Sub() Click(Hider.CONFIRM))
    End Function

    <Fact>
    Public Sub StartHidesTheFormAndMakesTheToolsFolder()
        Assert.True(Hider.IsHandleCreated)
        Assert.False(Hider.Visible)
        Assert.True(IO.Directory.Exists(Tools))
    End Sub

    <Fact>
    Public Sub TrayClickListsVisibleTitledWindowsUnderHide()
        Open("WH Listed")
        TrayClick()
        Assert.Contains("WH Listed", Listed(Hider.HideToolStripMenuItem))
        ' Windows without a title do not appear under Hide.
        Assert.DoesNotContain("", Listed(Hider.HideToolStripMenuItem))
        ' Show stays empty until something has been hidden.
        Assert.Empty(Listed(Hider.ShowToolStripMenuItem))
    End Sub

    <Fact>
    Public Sub HideLinkNeedsMatchingPasswordsAndChecksFollow()
        OpenDialog("WH Rules")
        Assert.Equal("WH Rules", Hider.WindowTitle.Text)
        ' Marks gives G or R for C1 and then C2, comparing the top-left pixel of each background
        ' image with that of the GC resource.
        Dim Good As Color = WindowHider.My.Resources.GC.GetPixel(0, 0)
        Dim Marks As Func(Of String) = Function() If(CType(Hider.C1.BackgroundImage, Bitmap).GetPixel(0, 0) = Good, "G", "R") &
                                                   If(CType(Hider.C2.BackgroundImage, Bitmap).GetPixel(0, 0) = Good, "G", "R")
        Hider.PasswordTB1.Text = "pw"
        Assert.False(Hider.CONFIRM.Visible)
        ' A password of "pw" with an empty confirm gives "GR".
        Assert.Equal("GR", Marks())
        ' Enter reaches the Hide handler through the hidden Button1, and is ignored until they match.
        Click(Hider.Button1)
        ' The window stays mapped because the passwords do not match yet.
        Assert.True(Mapped("WH Rules"))
        Hider.ConfirmTB1.Text = "pw"
        Assert.True(Hider.CONFIRM.Visible)
        Assert.Equal("GG", Marks())
        Hider.PasswordTB1.Text = "pwx"
        Assert.False(Hider.CONFIRM.Visible)
        Assert.Equal("GR", Marks())
        Hider.PasswordTB1.Text = ""
        Hider.ConfirmTB1.Text = ""
        Assert.False(Hider.CONFIRM.Visible)
        ' Both fields empty give "RR".
        Assert.Equal("RR", Marks())
    End Sub

    <Fact>
    Public Sub HideWithPasswordWarnsAndKeepsThePassword()
        Assert.Equal({"Forgetting the password will be catastrophic."}, Hide("WH Secret", "pw"))
        Assert.False(Mapped("WH Secret"))
        ' The password is kept on the single HiddenWinList entry.
        Assert.Equal("pw", Hider.HiddenWinList.Single().Password)
        Assert.False(Hider.Visible)
        Assert.Equal("", Hider.PasswordTB1.Text)
    End Sub

    <Fact>
    Public Sub NoPasswordDisablesTheFieldsAndHidesAtOnce()
        OpenDialog("WH Plain")
        Hider.PasswordTB1.Text = "typed"
        Hider.CheckBox1.Checked = True
        ' Or on Booleans here asserts that both fields are disabled.
        Assert.False(Hider.PasswordTB1.Enabled Or Hider.ConfirmTB1.Enabled)
        ' Checking No Password clears text that was already typed.
        Assert.Equal("", Hider.PasswordTB1.Text)
        Assert.True(Hider.CONFIRM.Visible)
        Hider.CheckBox1.Checked = False
        Assert.True(Hider.PasswordTB1.Enabled)
        Assert.False(Hider.CONFIRM.Visible)
        Hider.CheckBox1.Checked = True
        ' No warning appears when no password is set.
        Assert.Empty(Answering(Sub() Click(Hider.CONFIRM)))
        Assert.False(Mapped("WH Plain"))
        TrayClick()
        Assert.DoesNotContain("WH Plain", Listed(Hider.HideToolStripMenuItem))
        Assert.Equal({"WH Plain"}, Listed(Hider.ShowToolStripMenuItem))
    End Sub

    <Fact>
    Public Sub TitleMenuHidesOrReplacesTheListedTitle()
        OpenDialog("WH Title")
        Hider.HideTitleToolStripMenuItem.PerformClick()
        ' For the title "WH Title" the dialog shows "WH******".
        Assert.Equal("WH******", Hider.WindowTitle.Text)
        Dim Answer As String = "Private"
        Dim Reply As Action(Of Form) = Sub(Box)
                                           ' Answer is captured by reference, so changing it
                                           ' changes the next reply. Reply fills the dialog's only
                                           ' TextBox and presses its accept button.
                                           Box.Controls.OfType(Of TextBox)().Single().Text = Answer
                                           CType(Box.AcceptButton, Button).PerformClick()
                                       End Sub
        Answering(Sub() Hider.CustomTitleToolStripMenuItem.PerformClick(), Reply)
        Assert.Equal("Private", Hider.WindowTitle.Text)
        Answer = ""
        Answering(Sub() Hider.CustomTitleToolStripMenuItem.PerformClick(), Reply)
        ' An empty answer leaves the previous custom title in place.
        Assert.Equal("Private", Hider.WindowTitle.Text)
        Hider.CheckBox1.Checked = True
        Click(Hider.CONFIRM)
        TrayClick()
        ' The Show menu lists the custom title, not the real one.
        Assert.Equal({"Private"}, Listed(Hider.ShowToolStripMenuItem))
    End Sub

    <Fact>
    Public Sub CancelHidesTheDialogAndClearsIt()
        OpenDialog("WH Cancel")
        Hider.PasswordTB1.Text = "pw"
        Hider.ConfirmTB1.Text = "pw"
        Click(Hider.CANCEL)
        Assert.False(Hider.Visible)
        Assert.Equal("", Hider.PasswordTB1.Text & Hider.ConfirmTB1.Text)
        ' Cancel resets the title label to its default text, and the window stays mapped.
        Assert.Equal("WindowTitle", Hider.WindowTitle.Text)
        Assert.True(Mapped("WH Cancel"))
    End Sub

    <Fact>
    Public Sub ShowBringsBackAWindowHiddenWithoutPassword()
        Hide("WH Back", "")
        Pick(Hider.ShowToolStripMenuItem, "WH Back")
        Assert.True(Mapped("WH Back"))
        TrayClick()
        Assert.Empty(Listed(Hider.ShowToolStripMenuItem))
        ' Once shown, the window returns to the Hide list.
        Assert.Contains("WH Back", Listed(Hider.HideToolStripMenuItem))
    End Sub

    <Fact>
    Public Sub ShowAsksForThePasswordInSHOWwin()
        Hide("WH Locked", "pw")
        Pick(Hider.ShowToolStripMenuItem, "WH Locked")
        Dim Asking As WindowHider.SHOWwin = WindowHider.My.MyProject.Forms.SHOWwin
        Assert.Equal("WH Locked", Asking.WindowTitle.Text)
        Click(Asking.CANCEL)
        ' Cancel disposes SHOWwin, so the next Pick gets a new instance from My.Forms.
        Assert.True(Asking.IsDisposed)
        Pick(Hider.ShowToolStripMenuItem, "WH Locked")
        Asking = WindowHider.My.MyProject.Forms.SHOWwin
        Assert.True(Asking.Visible)
        Asking.PasswordTB1.Text = "p"
        Assert.False(Asking.CONFIRM.Visible)
        ' "p" does not match, so CONFIRM stays hidden and clicking it anyway leaves the window
        ' hidden.
        Click(Asking.CONFIRM)
        Assert.False(Mapped("WH Locked"))
        Asking.PasswordTB1.Text = "pw"
        Assert.True(Asking.CONFIRM.Visible)
        Click(Asking.CONFIRM)
        Assert.True(Mapped("WH Locked"))
        ' A correct password removes the entry and closes the form.
        Assert.Empty(Hider.HiddenWinList)
        Assert.True(Asking.IsDisposed)
    End Sub

    <Fact>
    Public Sub ExitIsRefusedWhileAWindowIsHidden()
        Hide("WH Exit", "")
        TrayClick()
        ' Exit is refused with a message while the Show list has an entry, and the form stays
        ' alive.
        Assert.Equal({"You must show all windows first!"}, Answering(Sub() Hider.ExitToolStripMenuItem.PerformClick()))
        Assert.False(Hider.IsDisposed)
        Pick(Hider.ShowToolStripMenuItem, "WH Exit")
        TrayClick()
        Assert.True(IO.File.Exists(DebugFile))
        Assert.Empty(Answering(Sub() Hider.ExitToolStripMenuItem.PerformClick()))
        Assert.True(Hider.IsDisposed)
        Assert.False(Hider.N1.Visible)
        ' A successful Exit disposes the form, hides the tray icon and removes the debug file.
        Assert.False(IO.File.Exists(DebugFile))
    End Sub

    <Fact>
    Public Sub DeBuGoNWritesTheRawWindowListAtEachTrayClick()
        Open("WH Debug")
        TrayClick()
        ' Before the code word is typed, a tray click leaves the debug file empty.
        Assert.Equal("", IO.File.ReadAllText(DebugFile))
        Hider.PasswordTB1.Text = "DeBuGoN"
        ' Typing the code word clears the box at once.
        Assert.Equal("", Hider.PasswordTB1.Text)
        TrayClick()
        ' After that, each tray click writes the raw getWindowList lines, one per line.
        Assert.Contains(Entry("WH Debug"), IO.File.ReadAllLines(DebugFile))
    End Sub
End Class
