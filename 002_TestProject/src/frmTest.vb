' A test form whose buttons exercise a Taskbar library, each click handler making one independent
' call with no state shared between handlers. Visibility buttons pass an enum value to
' General.Show, Hide, ShowChild or HideChild, and Reset is called on its own. Size buttons report
' General.Width and General.Height. Drawing buttons get a fresh Graphics from
' Taskbar.Drawing.Graphics on each click, paint with it and dispose it before returning.
Imports Taskbar

Public Class frmTest

    Private Sub cmdShowTaskbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowTaskbar.Click
        ' Show and Hide take a generalHandles value, and this form uses Taskbar, StartButton and
        ' Both, so each pair of buttons differs only in that argument.
        General.Show(General.generalHandles.Taskbar)
    End Sub

    Private Sub cmdHideTaskbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHideTaskbar.Click
        General.Hide(General.generalHandles.Taskbar)
    End Sub

    Private Sub cmdWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWidth.Click
        ' The number is converted to text for the message box; the height button does the same
        ' with General.Height.
        MsgBox(General.Width.ToString)
    End Sub

    Private Sub cmdHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHeight.Click
        MsgBox(General.Height.ToString)
    End Sub

    Private Sub cmdDrawString_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDrawString.Click
        Dim g As Graphics
        Dim fnt As Font
        g = Taskbar.Drawing.Graphics(Taskbar.Drawing.tbHandles.Taskbar)
        fnt = New Font("Tahoma", 9.0F)
        ' The text is drawn at the top-left corner, point 0,0, of the surface returned for
        ' tbHandles.Taskbar; the font is created per click and disposed right after drawing.
        g.DrawString(txtDrawString.Text, fnt, Brushes.Aqua, 0, 0)
        fnt.Dispose()
        g.Dispose()
    End Sub

    Private Sub cmdDrawRectangle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDrawRectangle.Click
        Dim g As Graphics
        Dim coords() As String
        g = Taskbar.Drawing.Graphics(Taskbar.Drawing.tbHandles.Taskbar)
        ' The text box holds x, y, width and height, separated by commas, e.g. 0,0,30,30.
        coords = txtDrawRectangle.Text.Split(","c)
        ' Each comma-separated part goes through CInt, so "0,0,30,30" draws a 30 by 30 outline at
        ' 0,0; fewer than four parts throws IndexOutOfRangeException, and a non-numeric part
        ' throws InvalidCastException before anything is drawn.
        g.DrawRectangle(Pens.Aqua, CInt(coords(0)), CInt(coords(1)), CInt(coords(2)), CInt(coords(3)))
        g.Dispose()
    End Sub

    Private Sub cmdShowStartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowStartButton.Click
        General.Show(General.generalHandles.StartButton)
    End Sub

    Private Sub cmdHideStartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHideStartButton.Click
        General.Hide(General.generalHandles.StartButton)
    End Sub

    Private Sub cmdShowBoth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowBoth.Click
        General.Show(General.generalHandles.Both)
    End Sub

    Private Sub cmdHideBoth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHideBoth.Click
        General.Hide(General.generalHandles.Both)
    End Sub

    Private Sub cmdShowQuickLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowQuickLaunch.Click
        ' ShowChild and HideChild take a childHandles value instead of a generalHandles one; the
        ' following handlers repeat this for ActiveTray, QuickLaunchAndActiveTray, TrayClock and
        ' Tray.
        General.ShowChild(General.childHandles.QuickLaunch)
    End Sub

    Private Sub cmdHideQuickLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHideQuickLaunch.Click
        General.HideChild(General.childHandles.QuickLaunch)
    End Sub

    Private Sub cmdShowActiveTray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowActiveTray.Click
        General.ShowChild(General.childHandles.ActiveTray)
    End Sub

    Private Sub cmdHideActiveTray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHideActiveTray.Click
        General.HideChild(General.childHandles.ActiveTray)
    End Sub

    Private Sub cmdShowQuickLaunchAndActiveTray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowQuickLaunchAndActiveTray.Click
        General.ShowChild(General.childHandles.QuickLaunchAndActiveTray)
    End Sub

    Private Sub cmdHideQuickLaunchAndActiveTray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHideQuickLaunchAndActiveTray.Click
        General.HideChild(General.childHandles.QuickLaunchAndActiveTray)
    End Sub

    Private Sub cmdShowTrayClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowTrayClock.Click
        General.ShowChild(General.childHandles.TrayClock)
    End Sub

    Private Sub cmdHideTrayClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHideTrayClock.Click
        General.HideChild(General.childHandles.TrayClock)
    End Sub

    Private Sub cmdShowTray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowTray.Click
        General.ShowChild(General.childHandles.Tray)
    End Sub

    Private Sub cmdHideTray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHideTray.Click
        General.HideChild(General.childHandles.Tray)
    End Sub

    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        General.Reset()
    End Sub

    Private Sub cmdClearTaskBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearTaskBar.Click
        Dim grph As Graphics = Taskbar.Drawing.Graphics(Taskbar.Drawing.tbHandles.Taskbar)
        ' The rectangle starts at the origin and spans the size reported by General.Width and
        ' General.Height.
        Dim rect As New Rectangle(0, 0, General.Width, General.Height)
        Dim gradientBrush As Drawing2D.LinearGradientBrush
        ' With Vertical mode the gradient runs from Azure at the top edge of rect to Black at the
        ' bottom edge.
        gradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.Azure, Color.Black, Drawing2D.LinearGradientMode.Vertical)
        ' Clearing to black first means any part of the surface outside rect ends up black; the
        ' gradient is then filled over rect.
        grph.Clear(Color.Black)
        grph.FillRectangle(gradientBrush, rect)
        gradientBrush.Dispose()
        grph.Dispose()
    End Sub

    ''' <summary>
    ''' The load handler is empty, so the buttons need no setup before they are used.
    ''' </summary>
    Private Sub frmTest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
