''' <summary>
''' Gets a System.Drawing.Graphics for one part of the taskbar, chosen by the tbHandles value. Each
''' call finds the window handle again by class name. FindWindow gets the top-level Shell_TrayWnd
''' window, and FindWindowEx then steps down one child level at a time: ReBarWindow32, then
''' MSTaskSwWClass or ToolbarWindow32, or TrayNotifyWnd, then TrayClockWClass. StartButton instead
''' takes the first top-level window of class Button. Any other value falls back to the whole
''' taskbar. The function declares no return type, so callers receive an Object. The Graphics it
''' returns is disposable, and releasing it is left to the caller.
''' </summary>
Public Class Drawing
    Enum tbHandles
        TaskBar
        StartButton
        Tray
        TrayClock
        QuickLaunch
        ActiveTray
        QuickLaunchAndActiveTray
    End Enum

    Public Shared Function Graphics(ByVal tbHandle As tbHandles)
        Select Case tbHandle
            Case tbHandles.TaskBar
                Dim ipTaskbar As Integer = General.FindWindow("Shell_TrayWnd", Nothing)
                Return System.Drawing.Graphics.FromHwnd(ipTaskbar)

            Case tbHandles.ActiveTray
                Dim ipTaskbar As Integer = General.FindWindow("Shell_TrayWnd", Nothing)
                Dim ipActiveTray As Integer = General.FindWindowEx(ipTaskbar, 0, "ReBarWindow32", Nothing)
                Dim ipActiveTrayEx As Integer = General.FindWindowEx(ipActiveTray, 0, "MSTaskSwWClass", Nothing)
                Return System.Drawing.Graphics.FromHwnd(ipActiveTrayEx)

            Case tbHandles.QuickLaunch
                Dim ipTaskbar As Integer = General.FindWindow("Shell_TrayWnd", Nothing)
                Dim ipQuickLaunch As Integer = General.FindWindowEx(ipTaskbar, 0, "ReBarWindow32", Nothing)
                Dim ipQuickLaunchEx As Integer = General.FindWindowEx(ipQuickLaunch, 0, "ToolbarWindow32", Nothing)
                Return System.Drawing.Graphics.FromHwnd(ipQuickLaunchEx)

            Case tbHandles.QuickLaunchAndActiveTray
                Dim ipTaskbar As Integer = General.FindWindow("Shell_TrayWnd", Nothing)
                Dim ipActiveTray As Integer = General.FindWindowEx(ipTaskbar, 0, "ReBarWindow32", Nothing)
                Return System.Drawing.Graphics.FromHwnd(ipActiveTray)

            Case tbHandles.StartButton
                Dim ipStart As Integer = General.FindWindow("Button", Nothing)
                Return System.Drawing.Graphics.FromHwnd(ipStart)

            Case tbHandles.Tray
                Dim ipTaskbar As Integer = General.FindWindow("Shell_TrayWnd", Nothing)
                Dim ipTray As Integer = General.FindWindowEx(ipTaskbar, 0, "TrayNotifyWnd", Nothing)
                Return System.Drawing.Graphics.FromHwnd(ipTray)

            Case tbHandles.TrayClock
                Dim ipTaskbar As Integer = General.FindWindow("Shell_TrayWnd", Nothing)
                Dim ipTray As Integer = General.FindWindowEx(ipTaskbar, 0, "TrayNotifyWnd", Nothing)
                Dim ipTrayClock As Integer = General.FindWindowEx(ipTray, 0, "TrayClockWClass", Nothing)
                Return System.Drawing.Graphics.FromHwnd(ipTrayClock)

            Case Else
                Dim ipTaskbar As Integer = General.FindWindow("Shell_TrayWnd", Nothing)
                Return System.Drawing.Graphics.FromHwnd(ipTaskbar)

        End Select
    End Function


End Class
