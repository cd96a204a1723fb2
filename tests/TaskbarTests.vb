Imports Taskbar
Imports TestProject

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's jobs through frmTest's own buttons, on an X display, with the stand-in
''' taskbar and user32 of stubs/. Each part of the stand-in taskbar has its own plain colour, so a
''' part is shown when its colour is on the screen's bottom band.
''' </summary>
Public Class TaskbarTests

    Const BarColour = &H203060, StartColour = &H208020, RebarColour = &H606060
    Const QuickLaunchColour = &HC08020, TasksColour = &H4060C0, TrayColour = &H802080, ClockColour = &HE0E0A0
    Shared ReadOnly AllColours As Integer() = {BarColour, StartColour, RebarColour, QuickLaunchColour, TasksColour, TrayColour, ClockColour}

    ''' <summary>Starts the stand-in taskbar and waits until all its windows are shown.</summary>
    Private Shared Function StartTaskbar() As Process
        Dim info As New ProcessStartInfo(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "taskbar"))
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Dim bar As Process = Process.Start(info)
        Do
        Loop Until bar.StandardOutput.ReadLine() = "shown Button"
        Return bar
    End Function

    ''' <summary>Ends the stand-in taskbar and waits until its windows are gone.</summary>
    Private Shared Sub StopTaskbar(ByVal bar As Process)
        bar.Kill()
        bar.WaitForExit()
        Do While General.Width() <> 0
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Shared Function ShowForm() As frmTest
        Dim form As New frmTest()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Find(ByVal form As Form, ByVal name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    Private Shared Sub Click(ByVal form As Form, ByVal name As String)
        CType(Find(form, name), Button).PerformClick()
    End Sub

    ''' <summary>The bottom band of the screen, where the stand-in taskbar stands.</summary>
    Private Shared Function Band() As Bitmap
        Dim screenSize As Size = Screen.PrimaryScreen.Bounds.Size
        Dim shot As New Bitmap(screenSize.Width, 40)
        Using g As Graphics = Graphics.FromImage(shot)
            g.CopyFromScreen(0, screenSize.Height - 40, 0, 0, shot.Size)
        End Using
        Return shot
    End Function

    Private Shared Function Shown(ByVal shot As Bitmap, ByVal colour As Integer) As Boolean
        For y As Integer = 0 To shot.Height - 1
            For x As Integer = 0 To shot.Width - 1
                If (shot.GetPixel(x, y).ToArgb() And &HFFFFFF) = colour Then Return True
            Next
        Next
        Return False
    End Function

    Private Shared Function IsAqua(ByVal c As Color) As Boolean
        Return c.R < 100 AndAlso c.G > 150 AndAlso c.B > 150
    End Function

    Private Shared Function HasAqua(ByVal shot As Bitmap, ByVal area As Rectangle) As Boolean
        For y As Integer = area.Top To area.Bottom - 1
            For x As Integer = area.Left To area.Right - 1
                If IsAqua(shot.GetPixel(x, y)) Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub Starts()
        Using form As frmTest = ShowForm()
            Assert.True(form.Visible)
            Assert.False(Find(form, "grpDrawing").Visible)
            Assert.False(Find(form, "cmdWidth").Visible)
            Assert.False(Find(form, "cmdHeight").Visible)
            Assert.NotEmpty(Find(form, "lblDrawingNote").Text)
            For Each name As String In {"cmdShowTaskbar", "cmdHideTray", "cmdReset", "cmdClearTaskBar", "Label2", "Label1"}
                Assert.True(Find(form, name).Visible, name)
                Assert.NotEmpty(Find(form, name).Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub HideAndShowButtonsHideAndShowTheirOwnParts()
        Dim pairs As Object()() = {
            New Object() {"cmdHideTaskbar", "cmdShowTaskbar", New Integer() {BarColour, RebarColour, QuickLaunchColour, TasksColour, TrayColour, ClockColour}},
            New Object() {"cmdHideStartButton", "cmdShowStartButton", New Integer() {StartColour}},
            New Object() {"cmdHideBoth", "cmdShowBoth", AllColours},
            New Object() {"cmdHideQuickLaunch", "cmdShowQuickLaunch", New Integer() {QuickLaunchColour}},
            New Object() {"cmdHideActiveTray", "cmdShowActiveTray", New Integer() {TasksColour}},
            New Object() {"cmdHideBoth2", "cmdShowBoth2", New Integer() {RebarColour, QuickLaunchColour, TasksColour}},
            New Object() {"cmdHideTrayClock", "cmdShowTrayClock", New Integer() {ClockColour}},
            New Object() {"cmdHideTray", "cmdShowTray", New Integer() {TrayColour, ClockColour}}}
        Dim bar As Process = StartTaskbar()
        Try
            Using form As frmTest = ShowForm()
                For Each pair As Object() In pairs
                    Dim hidden As Integer() = CType(pair(2), Integer())
                    Click(form, CStr(pair(0)))
                    Using shot As Bitmap = Band()
                        For Each colour As Integer In AllColours
                            Assert.True(Shown(shot, colour) = Not hidden.Contains(colour), pair(0) & " " & Hex(colour))
                        Next
                    End Using
                    Click(form, CStr(pair(1)))
                    Using shot As Bitmap = Band()
                        For Each colour As Integer In AllColours
                            Assert.True(Shown(shot, colour), pair(1) & " " & Hex(colour))
                        Next
                    End Using
                Next
            End Using
        Finally
            StopTaskbar(bar)
        End Try
    End Sub

    <Fact>
    Public Sub ResetShowsEveryPart()
        Dim bar As Process = StartTaskbar()
        Try
            Using form As frmTest = ShowForm()
                For Each name As String In {"cmdHideTrayClock", "cmdHideTray", "cmdHideQuickLaunch", "cmdHideBoth2", "cmdHideStartButton", "cmdHideTaskbar"}
                    Click(form, name)
                Next
                Click(form, "cmdReset")
                Using shot As Bitmap = Band()
                    For Each colour As Integer In AllColours
                        Assert.True(Shown(shot, colour), Hex(colour))
                    Next
                End Using
            End Using
        Finally
            StopTaskbar(bar)
        End Try
    End Sub

    <Fact>
    Public Sub WidthAndHeightAreTheTaskbarsClientSize()
        Dim bar As Process = StartTaskbar()
        Try
            Assert.Equal(Screen.PrimaryScreen.Bounds.Width, General.Width)
            Assert.Equal(40, General.Height)
        Finally
            StopTaskbar(bar)
        End Try
    End Sub

    <Fact>
    Public Sub ButtonsDoNothingWithNoTaskbarRunning()
        Using form As frmTest = ShowForm()
            For Each name As String In {"cmdHideTaskbar", "cmdShowTaskbar", "cmdHideBoth", "cmdShowBoth", "cmdHideTray", "cmdShowTray", "cmdReset"}
                Click(form, name)
            Next
            Assert.Equal(0, General.Width)
        End Using
    End Sub

    <Fact>
    Public Sub SuperbarStyleFillsTheTaskbarWithAGradient()
        Dim bar As Process = StartTaskbar()
        Try
            Using form As frmTest = ShowForm()
                Click(form, "cmdClearTaskBar")
                Using shot As Bitmap = Band()
                    ' The last column of the taskbar is covered by none of its parts.
                    Dim x As Integer = shot.Width - 1
                    Assert.True(shot.GetPixel(x, 0).B > 230 AndAlso shot.GetPixel(x, 0).R > 220, shot.GetPixel(x, 0).ToString)
                    Assert.True(shot.GetPixel(x, 39).G < 20, shot.GetPixel(x, 39).ToString)
                    For y As Integer = 1 To 39
                        Assert.True(shot.GetPixel(x, y).G <= shot.GetPixel(x, y - 1).G, "row " & y)
                    Next
                    Assert.True(Shown(shot, QuickLaunchColour) AndAlso Shown(shot, ClockColour))
                End Using
            End Using
        Finally
            StopTaskbar(bar)
        End Try
    End Sub

    <Fact>
    Public Sub DrawStringDrawsTheTextAtTheTopLeft()
        Dim bar As Process = StartTaskbar()
        Try
            Using form As frmTest = ShowForm()
                Find(form, "grpDrawing").Visible = True
                ' The start button covers the taskbar's top-left corner.
                Click(form, "cmdHideStartButton")
                Find(form, "txtDrawString").Text = ""
                Click(form, "cmdDrawString")
                Using shot As Bitmap = Band()
                    Assert.False(HasAqua(shot, New Rectangle(0, 0, 70, 20)))
                End Using
                Find(form, "txtDrawString").Text = "TestString"
                Click(form, "cmdDrawString")
                Using shot As Bitmap = Band()
                    Assert.True(HasAqua(shot, New Rectangle(0, 0, 70, 20)))
                    Assert.False(HasAqua(shot, New Rectangle(0, 20, 70, 20)))
                End Using
            End Using
        Finally
            StopTaskbar(bar)
        End Try
    End Sub

    <Fact>
    Public Sub DrawRectangleDrawsTheRectangleOfTheTextBox()
        Dim bar As Process = StartTaskbar()
        Try
            Using form As frmTest = ShowForm()
                Find(form, "grpDrawing").Visible = True
                Click(form, "cmdHideStartButton")
                Find(form, "txtDrawRectangle").Text = "10,5,40,30"
                Click(form, "Button1")
                Using shot As Bitmap = Band()
                    For Each corner As Point In {New Point(10, 5), New Point(50, 5), New Point(10, 35), New Point(50, 35)}
                        Assert.True(IsAqua(shot.GetPixel(corner.X, corner.Y)), corner.ToString & shot.GetPixel(corner.X, corner.Y).ToString)
                    Next
                    Assert.False(HasAqua(shot, New Rectangle(12, 7, 36, 26)))
                    Assert.False(HasAqua(shot, New Rectangle(0, 0, 8, 40)))
                End Using
            End Using
        Finally
            StopTaskbar(bar)
        End Try
    End Sub

    <Fact>
    Public Sub GraphicsPaintsEachPartsOwnWindow()
        Dim parts As Object()() = {
            New Object() {Drawing.tbHandles.TaskBar, BarColour},
            New Object() {Drawing.tbHandles.StartButton, StartColour},
            New Object() {Drawing.tbHandles.Tray, TrayColour},
            New Object() {Drawing.tbHandles.TrayClock, ClockColour},
            New Object() {Drawing.tbHandles.QuickLaunch, QuickLaunchColour},
            New Object() {Drawing.tbHandles.ActiveTray, TasksColour},
            New Object() {Drawing.tbHandles.QuickLaunchAndActiveTray, RebarColour}}
        For Each part As Object() In parts
            Dim bar As Process = StartTaskbar()
            Try
                Using g As Graphics = CType(Taskbar.Drawing.Graphics(CType(part(0), Drawing.tbHandles)), Graphics)
                    g.Clear(Color.Magenta)
                End Using
                Using shot As Bitmap = Band()
                    Assert.True(Shown(shot, &HFF00FF), part(0).ToString)
                    For Each colour As Integer In AllColours
                        Assert.True(Shown(shot, colour) = (colour <> CInt(part(1))), part(0).ToString & " " & Hex(colour))
                    Next
                End Using
            Finally
                StopTaskbar(bar)
            End Try
        Next
    End Sub

End Class
