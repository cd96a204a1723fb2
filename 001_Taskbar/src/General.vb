' Hides, shows and measures the taskbar and its parts through user32 calls. No handles are cached:
' each public method finds its windows again by class name. FindWindow gets the top-level
' Shell_TrayWnd (or Button) window, and FindWindowEx walks down to a child. ShowWindow is then
' called with 0 (hide) or 5 (show). Show and Hide act on top-level windows and repaint them with
' UpdateWindow. HideChild and ShowChild act on windows inside the taskbar. Reset combines these
' calls in a fixed order to bring every part back into view.
Imports System.Drawing

Public Class General

    ''' <summary>
    ''' Window handles are declared as Integer throughout, so every caller here stores and passes
    ''' handles as 32-bit values.
    ''' </summary>
    Friend Declare Function ShowWindow Lib "user32" (ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Integer
    ''' <summary>
    ''' Passing Nothing as the window name matches any title, so only the class name picks the
    ''' window, and the first match is returned.
    ''' </summary>
    Friend Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpWindowName As String) As Integer
    ''' <summary>
    ''' A hWndChildAfter of 0 starts the search at the first child, so each call returns the first
    ''' direct child of the parent that has the given class.
    ''' </summary>
    Friend Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWndParent As Integer, ByVal hWndChildAfter As Integer, ByVal lpszClass As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpszWindow As String) As Integer
    Friend Declare Function UpdateWindow Lib "user32" (ByVal hwnd As Integer) As Integer
    ''' <summary>
    ''' The rectangle is in client coordinates, so Left and Top come back as 0, and Right and Bottom
    ''' hold the width and height.
    ''' </summary>
    Friend Declare Function GetClientRect Lib "user32" (ByVal hwnd As Integer, ByRef lpRect As RECT) As Integer
    Friend Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hwnd As Integer, ByRef lpdwProcessId As Integer) As Integer
    Friend Declare Function EnumThreadWindows Lib "user32" (ByVal dwThreadId As Integer, ByVal lpfn As Integer, ByVal lParam As Integer) As Integer
    Friend Declare Auto Function GetWindowText Lib "user32.dll" (ByVal hwnd As Integer, <System.Runtime.InteropServices.Out()> ByVal lpString As System.Text.StringBuilder, ByVal cch As Integer) As Integer

    ''' <summary>
    ''' Top-level targets for Show and Hide. Both makes those methods act on the taskbar and the
    ''' Button window in one call.
    ''' </summary>
    Enum generalHandles
        TaskBar
        StartButton
        Both
    End Enum

    ''' <summary>
    ''' Targets inside the taskbar for HideChild and ShowChild. QuickLaunchAndActiveTray is the
    ''' ReBarWindow32 window that holds both the QuickLaunch and ActiveTray windows.
    ''' </summary>
    Enum childHandles
        Tray
        TrayClock
        QuickLaunch
        ActiveTray
        QuickLaunchAndActiveTray
    End Enum

    ''' <summary>
    ''' Laid out as the Win32 RECT: four Integers in the order Left, Top, Right, Bottom.
    ''' GetClientRect fills the fields by position, so that order must not change.
    ''' </summary>
    Friend Structure RECT

        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer

        Public Sub New(ByVal pLeft As Integer, ByVal pTop As Integer, ByVal pRight As Integer, ByVal pBottom As Integer)
            Left = pLeft
            Top = pTop
            Right = pRight
            Bottom = pBottom
        End Sub

        ''' <summary>
        ''' Nothing checks the edges, so an inverted rectangle gives a negative value; for example,
        ''' Top 0 and Bottom 30 gives 30.
        ''' </summary>
        Public ReadOnly Property Height() As Integer
            Get
                Return Bottom - Top
            End Get
        End Property
        Public ReadOnly Property Width() As Integer
            Get
                Return Right - Left
            End Get
        End Property
        Public ReadOnly Property Location() As Point
            Get
                Return New Point(Left, Top)
            End Get
        End Property
        Public ReadOnly Property Size() As Size
            Get
                Return New Size(Width, Height)
            End Get
        End Property
        ''' <summary>
        ''' FromLTRB turns edges into position plus size: Left 10, Top 20, Right 110, Bottom 50
        ''' gives X 10, Y 20, Width 100, Height 30.
        ''' </summary>
        Public Function ToRectangle() As Rectangle
            Return Rectangle.FromLTRB(Left, Top, Right, Bottom)
        End Function

        Public Shared Function ToRectangle(ByVal sourceRect As RECT) As Rectangle

            Return Rectangle.FromLTRB(sourceRect.Left, sourceRect.Top, _
            sourceRect.Right, sourceRect.Bottom)

        End Function

        ''' <summary>
        ''' Reverses ToRectangle, so converting a Rectangle to RECT and back gives the same edges.
        ''' </summary>
        Public Shared Function FromRectangle(ByVal r As Rectangle) As RECT
            Return New RECT(r.Left, r.Top, r.Right, r.Bottom)
        End Function


    End Structure

    ''' <summary>
    ''' Finds each handle, shows it with 5, then calls UpdateWindow so it repaints at once. A value
    ''' outside the three cases does nothing.
    ''' </summary>
    Public Shared Sub Show(ByVal tbWindow As generalHandles)

        '*** Show commands ***
        Select Case tbWindow
            Case generalHandles.Both
                '*** Start button and Taskbar handles ***
                Dim ipTaskbar As Integer = FindWindow("Shell_TrayWnd", Nothing)
                ' Button is searched among top-level windows, not under the taskbar, so this is
                ' the first top-level Button window found.
                Dim ipStart As Integer = FindWindow("Button", Nothing)
                ShowWindow(ipTaskbar, 5)
                ShowWindow(ipStart, 5)
                UpdateWindow(ipTaskbar)
                UpdateWindow(ipStart)
            Case generalHandles.TaskBar
                Dim ipTaskbar As Integer = FindWindow("Shell_TrayWnd", Nothing)
                ShowWindow(ipTaskbar, 5)
                UpdateWindow(ipTaskbar)
            Case generalHandles.StartButton
                Dim ipStart As Integer = FindWindow("Button", Nothing)
                ShowWindow(ipStart, 5)
                UpdateWindow(ipStart)
        End Select
    End Sub


    ''' <summary>
    ''' Mirrors Show, but calls ShowWindow with 0 to hide each window before repainting.
    ''' </summary>
    Public Shared Sub Hide(ByVal tbWindow As generalHandles)

        '*** Hide commands ***
        Select Case tbWindow
            Case generalHandles.Both
                '*** Start button and Taskbar handles ***
                Dim ipTaskbar As Integer = FindWindow("Shell_TrayWnd", Nothing)
                Dim ipStart As Integer = FindWindow("Button", Nothing)
                ShowWindow(ipTaskbar, 0)
                ShowWindow(ipStart, 0)
                UpdateWindow(ipTaskbar)
                UpdateWindow(ipStart)
            Case generalHandles.TaskBar
                Dim ipTaskbar As Integer = FindWindow("Shell_TrayWnd", Nothing)
                ShowWindow(ipTaskbar, 0)
                UpdateWindow(ipTaskbar)
            Case generalHandles.StartButton
                Dim ipStart As Integer = FindWindow("Button", Nothing)
                ShowWindow(ipStart, 0)
                UpdateWindow(ipStart)
        End Select

    End Sub

    ''' <summary>
    ''' Unlike Hide, no UpdateWindow follows. No lookup result is checked, so a step that finds
    ''' nothing passes its result straight to the next call.
    ''' </summary>
    Public Shared Sub HideChild(ByVal childHandle As childHandles)

        Select Case childHandle
            Case childHandles.Tray
                Dim ipTaskbar As Integer = FindWindow("Shell_TrayWnd", Nothing)
                Dim ipTray As Integer = FindWindowEx(ipTaskbar, 0, "TrayNotifyWnd", Nothing)
                ShowWindow(ipTray, 0)
            Case childHandles.TrayClock
                Dim ipTaskbar As Integer = FindWindow("Shell_TrayWnd", Nothing)
                Dim ipTray As Integer = FindWindowEx(ipTaskbar, 0, "TrayNotifyWnd", Nothing)
                ' The clock is searched under TrayNotifyWnd, not directly under the taskbar, so
                ' the tray must be found first.
                Dim ipTrayClock As Integer = FindWindowEx(ipTray, 0, "TrayClockWClass", Nothing)
                ShowWindow(ipTrayClock, 0)
            Case childHandles.QuickLaunch
                Dim ipTaskbar As Integer = FindWindow("Shell_TrayWnd", Nothing)
                Dim ipQuickLaunch As Integer = FindWindowEx(ipTaskbar, 0, "ReBarWindow32", Nothing)
                Dim ipQuickLaunchEx As Integer = FindWindowEx(ipQuickLaunch, 0, "ToolbarWindow32", Nothing)
                ShowWindow(ipQuickLaunchEx, 0)
            Case childHandles.ActiveTray
                Dim ipTaskbar As Integer = FindWindow("Shell_TrayWnd", Nothing)
                Dim ipActiveTray As Integer = FindWindowEx(ipTaskbar, 0, "ReBarWindow32", Nothing)
                Dim ipActiveTrayEx As Integer = FindWindowEx(ipActiveTray, 0, "MSTaskSwWClass", Nothing)
                ShowWindow(ipActiveTrayEx, 0)
            Case childHandles.QuickLaunchAndActiveTray
                Dim ipTaskbar As Integer = FindWindow("Shell_TrayWnd", Nothing)
                ' Hiding this ReBarWindow32 container hides the quick launch toolbar and the task
                ' switcher together, while their own visibility stays unchanged.
                Dim ipQuickLaunchAndActiveTray As Integer = FindWindowEx(ipTaskbar, 0, "ReBarWindow32", Nothing)
                ShowWindow(ipQuickLaunchAndActiveTray, 0)
        End Select

    End Sub

    ''' <summary>
    ''' Mirrors HideChild, calling ShowWindow with 5 on the same window paths.
    ''' </summary>
    Public Shared Sub ShowChild(ByVal childHandle As childHandles)

        Select Case childHandle
            Case childHandles.Tray
                Dim ipTaskbar As Integer = FindWindow("Shell_TrayWnd", Nothing)
                Dim ipTray As Integer = FindWindowEx(ipTaskbar, 0, "TrayNotifyWnd", Nothing)
                ShowWindow(ipTray, 5)
            Case childHandles.TrayClock
                Dim ipTaskbar As Integer = FindWindow("Shell_TrayWnd", Nothing)
                Dim ipTray As Integer = FindWindowEx(ipTaskbar, 0, "TrayNotifyWnd", Nothing)
                Dim ipTrayClock As Integer = FindWindowEx(ipTray, 0, "TrayClockWClass", Nothing)
                ShowWindow(ipTrayClock, 5)
            Case childHandles.QuickLaunch
                Dim ipTaskbar As Integer = FindWindow("Shell_TrayWnd", Nothing)
                Dim ipQuickLaunch As Integer = FindWindowEx(ipTaskbar, 0, "ReBarWindow32", Nothing)
                Dim ipQuickLaunchEx As Integer = FindWindowEx(ipQuickLaunch, 0, "ToolbarWindow32", Nothing)
                ShowWindow(ipQuickLaunchEx, 5)
            Case childHandles.ActiveTray
                Dim ipTaskbar As Integer = FindWindow("Shell_TrayWnd", Nothing)
                Dim ipActiveTray As Integer = FindWindowEx(ipTaskbar, 0, "ReBarWindow32", Nothing)
                Dim ipActiveTrayEx As Integer = FindWindowEx(ipActiveTray, 0, "MSTaskSwWClass", Nothing)
                ShowWindow(ipActiveTrayEx, 5)
            Case childHandles.QuickLaunchAndActiveTray
                Dim ipTaskbar As Integer = FindWindow("Shell_TrayWnd", Nothing)
                Dim ipQuickLaunchAndActiveTray As Integer = FindWindowEx(ipTaskbar, 0, "ReBarWindow32", Nothing)
                ShowWindow(ipQuickLaunchAndActiveTray, 5)
        End Select
    End Sub

    ''' <summary>
    ''' Since the client Left is 0, Right is the width; a taskbar 1024 pixels wide returns 1024.
    ''' </summary>
    Public Shared Function Width() As Integer
        Dim TaskBarRect As RECT
        Dim ipTaskbar As Integer
        ipTaskbar = FindWindow("Shell_TrayWnd", Nothing)
        GetClientRect(ipTaskbar, TaskBarRect)
        Width = TaskBarRect.Right
    End Function

    ''' <summary>
    ''' Since the client Top is 0, Bottom is the height; a taskbar 30 pixels high returns 30.
    ''' </summary>
    Public Shared Function Height() As Integer
        Dim TaskBarRect As RECT
        Dim ipTaskbar As Integer
        ipTaskbar = FindWindow("Shell_TrayWnd", Nothing)
        GetClientRect(ipTaskbar, TaskBarRect)
        Height = TaskBarRect.Bottom
    End Function

    Public Shared Sub Reset()
        ' Each child is shown on its own as well as its parent, because a shown parent does not
        ' reshow a child that was hidden on its own.
        HideChild(childHandles.Tray)
        ' All five children are hidden first, so each one starts from the same hidden state
        ' whatever earlier calls did.
        HideChild(childHandles.TrayClock)
        HideChild(childHandles.QuickLaunch)
        HideChild(childHandles.ActiveTray)
        HideChild(childHandles.QuickLaunchAndActiveTray)
        ShowChild(childHandles.QuickLaunch)
        ShowChild(childHandles.ActiveTray)
        ShowChild(childHandles.QuickLaunchAndActiveTray)
        ShowChild(childHandles.TrayClock)
        ShowChild(childHandles.Tray)
        ' The Button window is shown on its own before the pair is cycled.
        Show(generalHandles.StartButton)
        ' Hiding and then showing both top-level windows runs UpdateWindow on each. Show(Both)
        ' must stay last, since the final visible state comes from the last call.
        Hide(generalHandles.Both)
        Show(generalHandles.Both)
    End Sub


End Class
