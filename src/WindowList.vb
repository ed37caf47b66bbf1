''' <summary>
''' Lists the top-level windows, one string each in the form
''' ClassName//909//Handle//909//Title//909//Visible that the tray menu splits.
''' </summary>
Public Module WindowList
    ''' <summary>
    ''' The callback returns True to ask EnumWindows for the next window, or False to stop the
    ''' enumeration early.
    ''' </summary>
    Private Delegate Function EnumWindowsProc(ByVal hWnd As System.IntPtr, ByVal lParam As System.IntPtr) As Boolean
    ''' <summary>
    ''' EnumWindows calls the callback once for each top-level window, on the calling thread, before
    ''' it returns.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Ansi,
                                              SetLastError:=True, ExactSpelling:=True, EntryPoint:="EnumWindows")>
    Private Function EnumWindows(ByVal lpEnumFunc As EnumWindowsProc, ByVal lParam As System.IntPtr) As Boolean
    End Function
    ''' <summary>
    ''' With the A entry point and Ansi marshaling, at most nMaxCount characters are written,
    ''' terminator included, so a title longer than 255 characters comes back cut short.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Ansi,
                                              SetLastError:=True, ExactSpelling:=True, EntryPoint:="GetWindowTextA")>
    Private Function GetWindowText(ByVal hWnd As System.IntPtr, ByVal lpString As System.Text.StringBuilder,
    ByVal nMaxCount As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Ansi,
                                              SetLastError:=True, ExactSpelling:=True, EntryPoint:="GetClassNameA")>
    Private Function GetClassName(ByVal hWnd As System.IntPtr, ByVal lpClassName As System.Text.StringBuilder,
    ByVal nMaxCount As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Ansi,
                                              SetLastError:=True, ExactSpelling:=True, EntryPoint:="IsWindowVisible")>
    Private Function IsWindowVisible(ByVal hWnd As System.IntPtr) As Boolean
    End Function

    ' Adds every top-level window whose class is ClassName, or every one when ClassName is "".
    Public Sub getWindowList(ByVal List As ArrayList, ByVal ClassName As String)
        ' The lambda captures List and ClassName, so each matching window is added straight to the
        ' caller's list. The lParam argument is not used and is passed as Zero.
        EnumWindows(Function(hWnd As System.IntPtr, lParam As System.IntPtr)
                        Dim Title As New System.Text.StringBuilder(256)
                        Dim Cls As New System.Text.StringBuilder(256)
                        ' Return values are ignored, so a window without a title, or a failed
                        ' call, leaves the builder empty and gives an empty title field.
                        GetWindowText(hWnd, Title, Title.Capacity)
                        GetClassName(hWnd, Cls, Cls.Capacity)
                        ' Or does not short-circuit, so the class comparison also runs when
                        ' ClassName is "". The result is the same either way.
                        If ClassName = "" Or Cls.ToString = ClassName Then
                            ' The Boolean concatenates as True or False. For example, a visible
                            ' xlogo window titled WH Debug with handle 4194305 gives
                            ' "xlogo//909//4194305//909//WH Debug//909//True".
                            List.Add(Cls.ToString & "//909//" & hWnd.ToInt32 & "//909//" & Title.ToString & "//909//" & IsWindowVisible(hWnd))
                        End If
                        ' Always returning True means every top-level window is visited.
                        Return True
                    End Function, System.IntPtr.Zero)
    End Sub
End Module
