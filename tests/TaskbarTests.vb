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

    ''' <summary>
    ''' Starts the stand-in taskbar, waits until all its windows are shown, runs the test on a shown
    ''' frmTest, then ends the taskbar and waits until its windows are gone.
    ''' </summary>
    Private Shared Sub WithTaskbar(ByVal test As Action(Of frmTest))
        ' The path climbs four directories up from the test assembly's directory to reach the
        ' taskbar program, so it depends on how deep the build output sits below the project root.
        Dim info As New ProcessStartInfo(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "taskbar"))
        info.UseShellExecute = False
        ' Redirecting output lets the loop below read the lines the taskbar program prints as each
        ' of its windows appears.
        info.RedirectStandardOutput = True
        Dim bar As Process = Process.Start(info)
        Try
            ' Blocks reading lines until the taskbar reports its "Button" window, the signal that
            ' its windows are up before any button is clicked.
            Do
            Loop Until bar.StandardOutput.ReadLine() = "shown Button"
            ' The form is disposed before the Finally block, so the taskbar is never killed while
            ' the form still exists.
            Using form As frmTest = ShowForm()
                test(form)
            End Using
        Finally
            ' Running in Finally ends the taskbar even when an assert fails, so the next test
            ' starts with none; the assembly attribute turns off parallel runs because every test
            ' shares one screen and one taskbar.
            bar.Kill()
            bar.WaitForExit()
            ' With no taskbar running, General.Width gives 0 (as
            ' ButtonsDoNothingWithNoTaskbarRunning asserts), so this polls every 10 ms, with no
            ' time limit, until the killed taskbar's windows can no longer be found.
            Do While General.Width() <> 0
                Threading.Thread.Sleep(10)
            Loop
        End Try
    End Sub

    Private Shared Function ShowForm() As frmTest
        Dim form As New frmTest()
        form.Show()
        ' DoEvents lets the new form handle its pending creation and paint messages before the
        ' test clicks anything.
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Find(ByVal form As Form, ByVal name As String) As Control
        ' The True argument searches nested containers such as group boxes; if no control has the
        ' name, indexing the empty result throws.
        Return form.Controls.Find(name, True)(0)
    End Function

    Private Shared Sub Click(ByVal form As Form, ByVal name As String)
        ' PerformClick raises Click only when the button can be selected, so a hidden button does
        ' nothing; MessageOf makes its button visible first for this reason.
        CType(Find(form, name), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Shows the hidden Drawing group, and hides the start button, which covers the taskbar's
    ''' top-left corner.
    ''' </summary>
    Private Shared Sub ShowDrawing(ByVal form As Form)
        ' Starts asserts that this group is hidden when the form opens.
        Find(form, "grpDrawing").Visible = True
        Click(form, "cmdHideStartButton")
    End Sub

    ''' <summary>The bottom band of the screen, where the stand-in taskbar stands.</summary>
    Private Shared Function Band() As Bitmap
        Dim screenSize As Size = Screen.PrimaryScreen.Bounds.Size
        ' The 40-pixel height matches the taskbar height asserted in
        ' WidthAndHeightShowTheTaskbarsClientSize; on a 1920x1080 screen the copy takes rows 1040
        ' to 1079.
        Dim shot As New Bitmap(screenSize.Width, 40)
        Using g As Graphics = Graphics.FromImage(shot)
            g.CopyFromScreen(0, screenSize.Height - 40, 0, 0, shot.Size)
        End Using
        Return shot
    End Function

    Private Shared Function Shown(ByVal shot As Bitmap, ByVal colour As Integer) As Boolean
        For y As Integer = 0 To shot.Height - 1
            For x As Integer = 0 To shot.Width - 1
                ' Masking with &HFFFFFF drops the alpha byte, so only the RGB value is compared
                ' with the colour constant; the scan stops at the first match.
                If (shot.GetPixel(x, y).ToArgb() And &HFFFFFF) = colour Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>Asserts that each part's colour is on the screen unless the part is hidden.</summary>
    Private Shared Sub AssertShown(ByVal hidden As Integer(), ByVal action As String)
        Using shot As Bitmap = Band()
            For Each colour As Integer In AllColours
                ' Comparing the two booleans checks both ways: a hidden part's colour must be
                ' absent, and every other part's colour must be present.
                Assert.True(Shown(shot, colour) = Not hidden.Contains(colour), action & " " & Hex(colour))
            Next
        End Using
    End Sub

    Private Shared Function IsAqua(ByVal c As Color) As Boolean
        ' A pixel counts as aqua when red is below 100 while green and blue are both above 150.
        Return c.R < 100 AndAlso c.G > 150 AndAlso c.B > 150
    End Function

    Private Shared Function HasAqua(ByVal area As Rectangle) As Boolean
        Using shot As Bitmap = Band()
            ' The area is in band coordinates and Bottom and Right are exclusive, so Rectangle(0,
            ' 0, 70, 20) checks x 0 to 69 and y 0 to 19.
            For y As Integer = area.Top To area.Bottom - 1
                For x As Integer = area.Left To area.Right - 1
                    If IsAqua(shot.GetPixel(x, y)) Then Return True
                Next
            Next
        End Using
        Return False
    End Function

    ''' <summary>Clicks a button that opens a message box, and gives back the box's text.</summary>
    Private Shared Function MessageOf(ByVal form As Form, ByVal name As String) As String
        Dim text As String = Nothing
        ' The handler runs on the UI thread while the message box's modal loop is running, so it
        ' can close the box even though Click has not returned.
        Using closer As New Timer()
            AddHandler closer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms
                                            ' Any open form other than the test form is taken as
                                            ' the message box; its text comes from the non-public
                                            ' instance field msgbox_text, read by reflection.
                                            If box IsNot form Then
                                                text = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                                                box.Close()
                                                Exit For
                                            End If
                                        Next
                                    End Sub
            ' The timer checks every 100 ms for the box to appear.
            closer.Interval = 100
            closer.Start()
            ' The Width and Height buttons are hidden when the form starts, so the button is shown
            ' first or PerformClick would do nothing.
            Find(form, name).Visible = True
            Click(form, name)
        End Using
        ' Stays Nothing if no box was found and closed.
        Return text
    End Function

    <Fact>
    Public Sub Starts()
        ' Runs without a taskbar, so only the form's starting layout is checked.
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
        ' Each row gives a hide button, its matching show button, and the colours that must vanish
        ' after the hide; for example, hiding the tray also removes the clock.
        Dim pairs As Object()() = {
            New Object() {"cmdHideTaskbar", "cmdShowTaskbar", New Integer() {BarColour, RebarColour, QuickLaunchColour, TasksColour, TrayColour, ClockColour}},
            New Object() {"cmdHideStartButton", "cmdShowStartButton", New Integer() {StartColour}},
            New Object() {"cmdHideBoth", "cmdShowBoth", AllColours},
            New Object() {"cmdHideQuickLaunch", "cmdShowQuickLaunch", New Integer() {QuickLaunchColour}},
            New Object() {"cmdHideActiveTray", "cmdShowActiveTray", New Integer() {TasksColour}},
            New Object() {"cmdHideQuickLaunchAndActiveTray", "cmdShowQuickLaunchAndActiveTray", New Integer() {RebarColour, QuickLaunchColour, TasksColour}},
            New Object() {"cmdHideTrayClock", "cmdShowTrayClock", New Integer() {ClockColour}},
            New Object() {"cmdHideTray", "cmdShowTray", New Integer() {TrayColour, ClockColour}}}
        ' All rows run on one taskbar in order, so a show button that failed to restore every part
        ' would make the next row's assertions fail.
        WithTaskbar(Sub(form)
                        For Each pair As Object() In pairs
                            Click(form, CStr(pair(0)))
                            AssertShown(CType(pair(2), Integer()), CStr(pair(0)))
                            Click(form, CStr(pair(1)))
                            ' An empty hidden list means every part must be on screen again.
                            AssertShown({}, CStr(pair(1)))
                        Next
                    End Sub)
    End Sub

    <Fact>
    Public Sub ResetShowsEveryPart()
        WithTaskbar(Sub(form)
                        For Each name As String In {"cmdHideTrayClock", "cmdHideTray", "cmdHideQuickLaunch", "cmdHideQuickLaunchAndActiveTray", "cmdHideStartButton", "cmdHideTaskbar"}
                            Click(form, name)
                        Next
                        ' Six parts are hidden first, so Reset has to bring back each of them at
                        ' once.
                        Click(form, "cmdReset")
                        AssertShown({}, "cmdReset")
                    End Sub)
    End Sub

    <Fact>
    Public Sub WidthAndHeightShowTheTaskbarsClientSize()
        WithTaskbar(Sub(form)
                        ' The client width must equal the full screen width and the height must be
                        ' 40 pixels.
                        Assert.Equal(Screen.PrimaryScreen.Bounds.Width.ToString, MessageOf(form, "cmdWidth"))
                        Assert.Equal("40", MessageOf(form, "cmdHeight"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ButtonsDoNothingWithNoTaskbarRunning()
        Using form As frmTest = ShowForm()
            ' With no taskbar these clicks must not throw, and Width must still report 0.
            For Each name As String In {"cmdHideTaskbar", "cmdShowTaskbar", "cmdHideBoth", "cmdShowBoth", "cmdHideTray", "cmdShowTray", "cmdReset"}
                Click(form, name)
            Next
            Assert.Equal(0, General.Width)
        End Using
    End Sub

    <Fact>
    Public Sub SuperbarStyleFillsTheTaskbarWithAGradient()
        WithTaskbar(Sub(form)
                        Click(form, "cmdClearTaskBar")
                        Using shot As Bitmap = Band()
                            ' The last column of the taskbar is covered by none of its parts.
                            Dim x As Integer = shot.Width - 1
                            ' The top pixel of the bare column must be bright in blue and red, and
                            ' the bottom pixel must have almost no green.
                            Assert.True(shot.GetPixel(x, 0).B > 230 AndAlso shot.GetPixel(x, 0).R > 220, shot.GetPixel(x, 0).ToString)
                            Assert.True(shot.GetPixel(x, 39).G < 20, shot.GetPixel(x, 39).ToString)
                            ' Green never rises from one row to the next, so the fill darkens in
                            ' green from top to bottom.
                            For y As Integer = 1 To 39
                                Assert.True(shot.GetPixel(x, y).G <= shot.GetPixel(x, y - 1).G, "row " & y)
                            Next
                            ' The parts' own colours must still show over the gradient fill.
                            Assert.True(Shown(shot, QuickLaunchColour) AndAlso Shown(shot, ClockColour))
                        End Using
                    End Sub)
    End Sub

    <Fact>
    Public Sub DrawStringDrawsTheTextAtTheTopLeft()
        WithTaskbar(Sub(form)
                        ShowDrawing(form)
                        ' An empty string must draw nothing in the top-left 70 by 20 area.
                        Find(form, "txtDrawString").Text = ""
                        Click(form, "cmdDrawString")
                        Assert.False(HasAqua(New Rectangle(0, 0, 70, 20)))
                        Find(form, "txtDrawString").Text = "TestString"
                        Click(form, "cmdDrawString")
                        Assert.True(HasAqua(New Rectangle(0, 0, 70, 20)))
                        ' Once drawn, the text must stay within the top 20 rows.
                        Assert.False(HasAqua(New Rectangle(0, 20, 70, 20)))
                    End Sub)
    End Sub

    <Fact>
    Public Sub DrawRectangleDrawsTheRectangleOfTheTextBox()
        WithTaskbar(Sub(form)
                        ShowDrawing(form)
                        ' The corners checked below are (10,5) and (50,35), so the last two
                        ' numbers act as a width and a height added to the first two.
                        Find(form, "txtDrawRectangle").Text = "10,5,40,30"
                        Click(form, "cmdDrawRectangle")
                        For Each corner As Point In {New Point(10, 5), New Point(50, 5), New Point(10, 35), New Point(50, 35)}
                            Assert.True(HasAqua(New Rectangle(corner, New Size(1, 1))), corner.ToString)
                        Next
                        ' No aqua inside the outline, two pixels in from each edge, shows that
                        ' only the outline is drawn and not a filled rectangle.
                        Assert.False(HasAqua(New Rectangle(12, 7, 36, 26)))
                        ' The strip left of x = 8 must stay free of aqua.
                        Assert.False(HasAqua(New Rectangle(0, 0, 8, 40)))
                    End Sub)
    End Sub

    <Fact>
    Public Sub GraphicsPaintsEachPartsOwnWindow()
        ' Each row pairs a handle kind with the colour its window is painted in.
        Dim parts As Object()() = {
            New Object() {Drawing.tbHandles.TaskBar, BarColour},
            New Object() {Drawing.tbHandles.StartButton, StartColour},
            New Object() {Drawing.tbHandles.Tray, TrayColour},
            New Object() {Drawing.tbHandles.TrayClock, ClockColour},
            New Object() {Drawing.tbHandles.QuickLaunch, QuickLaunchColour},
            New Object() {Drawing.tbHandles.ActiveTray, TasksColour},
            New Object() {Drawing.tbHandles.QuickLaunchAndActiveTray, RebarColour}}
        For Each part As Object() In parts
            ' Each part gets a fresh taskbar because the magenta clear stays on screen and would
            ' affect the next part's check.
            WithTaskbar(Sub(form)
                            ' The result is cast to Graphics for the chosen part's own window;
                            ' disposing it when done releases it.
                            Using g As Graphics = CType(Taskbar.Drawing.Graphics(CType(part(0), Drawing.tbHandles)), Graphics)
                                g.Clear(Color.Magenta)
                            End Using
                            ' Only the cleared part's colour may vanish, which shows that the
                            ' Graphics drew on that part's window alone.
                            AssertShown({CInt(part(1))}, part(0).ToString)
                            Using shot As Bitmap = Band()
                                ' The magenta that replaced the part must now appear in the band.
                                Assert.True(Shown(shot, &HFF00FF), part(0).ToString)
                            End Using
                        End Sub)
        Next
    End Sub

End Class
