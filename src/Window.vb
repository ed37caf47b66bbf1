''' <summary>
''' Wraps a native window handle with its class name, title, password and menu position, and hides
''' or restores the window through user32 ShowWindow. Show and Hide both convert the stored Integer
''' handle to IntPtr. Show returns True unless the call throws, while Hide passes back ShowWindow's
''' own result. Password starts empty, so empty text matches until a password is set.
''' </summary>
Public Class Window
    Private _ClassName, _Title As String
    Private _Password As String = ""
    Private HWND As Integer
    Private Hn As Boolean
    Private Index As Integer
    Public Sub New(ByVal ClassName As String, ByVal Handle As Integer, ByVal Title As String)
        _ClassName = ClassName
        HWND = Handle
        _Title = Title
    End Sub
    <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Ansi,
                                              SetLastError:=True, ExactSpelling:=True, EntryPoint:="ShowWindow")>
    Private Shared Function ShowWindow(ByVal hWnd As System.IntPtr,
    ByVal nCmdShow As Integer) As Boolean
    End Function
    Public Function Show() As Boolean
        Try
            ' 9 is SW_RESTORE: shows the window and restores it if minimized or maximized.
            ' ShowWindow returns whether the window was visible before, not whether it worked.
            ShowWindow(CType(HWND, IntPtr), 9)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function Hide() As Boolean
        Try
            ' 0 is SW_HIDE. The result says whether the window was visible before the call, so
            ' False means it was already hidden or the call threw.
            Return ShowWindow(CType(HWND, IntPtr), 0)
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Property Password() As String
        Get
            Return _Password
        End Get
        Set(ByVal value As String)
            _Password = value
        End Set
    End Property
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
        End Set
    End Property
    ''' <summary>
    ''' The Integer handle is returned as its decimal text.
    ''' </summary>
    Public ReadOnly Property Handle() As String
        Get
            Return HWND
        End Get
    End Property
    Public Property MenuPosition() As Integer
        Get
            Return Index
        End Get
        Set(ByVal value As Integer)
            Index = value
        End Set
    End Property

End Class
