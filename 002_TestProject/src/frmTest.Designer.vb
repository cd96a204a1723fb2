<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTest
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTest))
        Me.grpGeneral = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdClearTaskBar = New System.Windows.Forms.Button()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.cmdHideTray = New System.Windows.Forms.Button()
        Me.cmdShowTray = New System.Windows.Forms.Button()
        Me.cmdHideTrayClock = New System.Windows.Forms.Button()
        Me.cmdShowTrayClock = New System.Windows.Forms.Button()
        Me.cmdHideQuickLaunchAndActiveTray = New System.Windows.Forms.Button()
        Me.cmdShowQuickLaunchAndActiveTray = New System.Windows.Forms.Button()
        Me.cmdHideActiveTray = New System.Windows.Forms.Button()
        Me.cmdShowActiveTray = New System.Windows.Forms.Button()
        Me.cmdHideQuickLaunch = New System.Windows.Forms.Button()
        Me.cmdShowQuickLaunch = New System.Windows.Forms.Button()
        Me.cmdHideBoth = New System.Windows.Forms.Button()
        Me.cmdShowBoth = New System.Windows.Forms.Button()
        Me.cmdHideStartButton = New System.Windows.Forms.Button()
        Me.cmdShowStartButton = New System.Windows.Forms.Button()
        Me.cmdHeight = New System.Windows.Forms.Button()
        Me.cmdWidth = New System.Windows.Forms.Button()
        Me.cmdShowTaskbar = New System.Windows.Forms.Button()
        Me.cmdHideTaskbar = New System.Windows.Forms.Button()
        Me.grpDrawing = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDrawingRectangle = New System.Windows.Forms.Label()
        Me.txtDrawRectangle = New System.Windows.Forms.TextBox()
        Me.cmdDrawRectangle = New System.Windows.Forms.Button()
        Me.lblDrawingPosition = New System.Windows.Forms.Label()
        Me.txtDrawString = New System.Windows.Forms.TextBox()
        Me.cmdDrawString = New System.Windows.Forms.Button()
        Me.lblDrawingNote = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grpGeneral.SuspendLayout()
        Me.grpDrawing.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGeneral
        '
        Me.grpGeneral.BackColor = System.Drawing.Color.Transparent
        Me.grpGeneral.Controls.Add(Me.Label2)
        Me.grpGeneral.Controls.Add(Me.cmdClearTaskBar)
        Me.grpGeneral.Controls.Add(Me.cmdReset)
        Me.grpGeneral.Controls.Add(Me.cmdHideTray)
        Me.grpGeneral.Controls.Add(Me.cmdShowTray)
        Me.grpGeneral.Controls.Add(Me.cmdHideTrayClock)
        Me.grpGeneral.Controls.Add(Me.cmdShowTrayClock)
        Me.grpGeneral.Controls.Add(Me.cmdHideQuickLaunchAndActiveTray)
        Me.grpGeneral.Controls.Add(Me.cmdShowQuickLaunchAndActiveTray)
        Me.grpGeneral.Controls.Add(Me.cmdHideActiveTray)
        Me.grpGeneral.Controls.Add(Me.cmdShowActiveTray)
        Me.grpGeneral.Controls.Add(Me.cmdHideQuickLaunch)
        Me.grpGeneral.Controls.Add(Me.cmdShowQuickLaunch)
        Me.grpGeneral.Controls.Add(Me.cmdHideBoth)
        Me.grpGeneral.Controls.Add(Me.cmdShowBoth)
        Me.grpGeneral.Controls.Add(Me.cmdHideStartButton)
        Me.grpGeneral.Controls.Add(Me.cmdShowStartButton)
        Me.grpGeneral.Controls.Add(Me.cmdShowTaskbar)
        Me.grpGeneral.Controls.Add(Me.cmdHideTaskbar)
        Me.grpGeneral.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpGeneral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpGeneral.Location = New System.Drawing.Point(3, 0)
        Me.grpGeneral.Name = "grpGeneral"
        Me.grpGeneral.Size = New System.Drawing.Size(546, 251)
        Me.grpGeneral.TabIndex = 2
        Me.grpGeneral.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(316, 158)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(227, 52)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Скрытие трея также скрывает часы. Скрыть только трей невозможно, т.к. часы являють" & _
            "ся компонентом трея."
        '
        'cmdClearTaskBar
        '
        Me.cmdClearTaskBar.Location = New System.Drawing.Point(81, 216)
        Me.cmdClearTaskBar.Name = "cmdClearTaskBar"
        Me.cmdClearTaskBar.Size = New System.Drawing.Size(462, 23)
        Me.cmdClearTaskBar.TabIndex = 7
        Me.cmdClearTaskBar.Text = "Применить стиль супербара Windows 7 M2 (D6 Demo)"
        Me.cmdClearTaskBar.UseVisualStyleBackColor = True
        '
        'cmdReset
        '
        Me.cmdReset.Location = New System.Drawing.Point(3, 216)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(75, 23)
        Me.cmdReset.TabIndex = 23
        Me.cmdReset.Text = "Сброс изменений"
        Me.cmdReset.UseVisualStyleBackColor = True
        '
        'cmdHideTray
        '
        Me.cmdHideTray.Location = New System.Drawing.Point(136, 187)
        Me.cmdHideTray.Name = "cmdHideTray"
        Me.cmdHideTray.Size = New System.Drawing.Size(174, 23)
        Me.cmdHideTray.TabIndex = 20
        Me.cmdHideTray.Text = "Скрыть трей"
        Me.cmdHideTray.UseVisualStyleBackColor = True
        '
        'cmdShowTray
        '
        Me.cmdShowTray.Location = New System.Drawing.Point(136, 158)
        Me.cmdShowTray.Name = "cmdShowTray"
        Me.cmdShowTray.Size = New System.Drawing.Size(174, 23)
        Me.cmdShowTray.TabIndex = 19
        Me.cmdShowTray.Text = "Показать трей"
        Me.cmdShowTray.UseVisualStyleBackColor = True
        '
        'cmdHideTrayClock
        '
        Me.cmdHideTrayClock.Location = New System.Drawing.Point(3, 187)
        Me.cmdHideTrayClock.Name = "cmdHideTrayClock"
        Me.cmdHideTrayClock.Size = New System.Drawing.Size(127, 23)
        Me.cmdHideTrayClock.TabIndex = 18
        Me.cmdHideTrayClock.Text = "Скрыть часы"
        Me.cmdHideTrayClock.UseVisualStyleBackColor = True
        '
        'cmdShowTrayClock
        '
        Me.cmdShowTrayClock.Location = New System.Drawing.Point(3, 158)
        Me.cmdShowTrayClock.Name = "cmdShowTrayClock"
        Me.cmdShowTrayClock.Size = New System.Drawing.Size(127, 23)
        Me.cmdShowTrayClock.TabIndex = 17
        Me.cmdShowTrayClock.Text = "Показать часы"
        Me.cmdShowTrayClock.UseVisualStyleBackColor = True
        '
        'cmdHideQuickLaunchAndActiveTray
        '
        Me.cmdHideQuickLaunchAndActiveTray.Location = New System.Drawing.Point(402, 129)
        Me.cmdHideQuickLaunchAndActiveTray.Name = "cmdHideQuickLaunchAndActiveTray"
        Me.cmdHideQuickLaunchAndActiveTray.Size = New System.Drawing.Size(141, 23)
        Me.cmdHideQuickLaunchAndActiveTray.TabIndex = 14
        Me.cmdHideQuickLaunchAndActiveTray.Text = "Скрыть все"
        Me.cmdHideQuickLaunchAndActiveTray.UseVisualStyleBackColor = True
        '
        'cmdShowQuickLaunchAndActiveTray
        '
        Me.cmdShowQuickLaunchAndActiveTray.Location = New System.Drawing.Point(402, 100)
        Me.cmdShowQuickLaunchAndActiveTray.Name = "cmdShowQuickLaunchAndActiveTray"
        Me.cmdShowQuickLaunchAndActiveTray.Size = New System.Drawing.Size(141, 23)
        Me.cmdShowQuickLaunchAndActiveTray.TabIndex = 13
        Me.cmdShowQuickLaunchAndActiveTray.Text = "Отображать все"
        Me.cmdShowQuickLaunchAndActiveTray.UseVisualStyleBackColor = True
        '
        'cmdHideActiveTray
        '
        Me.cmdHideActiveTray.Location = New System.Drawing.Point(210, 129)
        Me.cmdHideActiveTray.Name = "cmdHideActiveTray"
        Me.cmdHideActiveTray.Size = New System.Drawing.Size(186, 23)
        Me.cmdHideActiveTray.TabIndex = 12
        Me.cmdHideActiveTray.Text = "Скрыть окна"
        Me.cmdHideActiveTray.UseVisualStyleBackColor = True
        '
        'cmdShowActiveTray
        '
        Me.cmdShowActiveTray.Location = New System.Drawing.Point(210, 100)
        Me.cmdShowActiveTray.Name = "cmdShowActiveTray"
        Me.cmdShowActiveTray.Size = New System.Drawing.Size(186, 23)
        Me.cmdShowActiveTray.TabIndex = 11
        Me.cmdShowActiveTray.Text = "Отображать окна"
        Me.cmdShowActiveTray.UseVisualStyleBackColor = True
        '
        'cmdHideQuickLaunch
        '
        Me.cmdHideQuickLaunch.Location = New System.Drawing.Point(3, 129)
        Me.cmdHideQuickLaunch.Name = "cmdHideQuickLaunch"
        Me.cmdHideQuickLaunch.Size = New System.Drawing.Size(198, 23)
        Me.cmdHideQuickLaunch.TabIndex = 10
        Me.cmdHideQuickLaunch.Text = "Скрыть быстрый запуск"
        Me.cmdHideQuickLaunch.UseVisualStyleBackColor = True
        '
        'cmdShowQuickLaunch
        '
        Me.cmdShowQuickLaunch.Location = New System.Drawing.Point(3, 100)
        Me.cmdShowQuickLaunch.Name = "cmdShowQuickLaunch"
        Me.cmdShowQuickLaunch.Size = New System.Drawing.Size(198, 23)
        Me.cmdShowQuickLaunch.TabIndex = 9
        Me.cmdShowQuickLaunch.Text = "Отображать быстрый запуск"
        Me.cmdShowQuickLaunch.UseVisualStyleBackColor = True
        '
        'cmdHideBoth
        '
        Me.cmdHideBoth.Location = New System.Drawing.Point(402, 52)
        Me.cmdHideBoth.Name = "cmdHideBoth"
        Me.cmdHideBoth.Size = New System.Drawing.Size(141, 25)
        Me.cmdHideBoth.TabIndex = 7
        Me.cmdHideBoth.Text = "Скрыть все"
        Me.cmdHideBoth.UseVisualStyleBackColor = True
        '
        'cmdShowBoth
        '
        Me.cmdShowBoth.Location = New System.Drawing.Point(402, 21)
        Me.cmdShowBoth.Name = "cmdShowBoth"
        Me.cmdShowBoth.Size = New System.Drawing.Size(141, 25)
        Me.cmdShowBoth.TabIndex = 6
        Me.cmdShowBoth.Text = "Отобразить все"
        Me.cmdShowBoth.UseVisualStyleBackColor = True
        '
        'cmdHideStartButton
        '
        Me.cmdHideStartButton.Location = New System.Drawing.Point(211, 52)
        Me.cmdHideStartButton.Name = "cmdHideStartButton"
        Me.cmdHideStartButton.Size = New System.Drawing.Size(185, 25)
        Me.cmdHideStartButton.TabIndex = 5
        Me.cmdHideStartButton.Text = "Скрыть флаг Windows"
        Me.cmdHideStartButton.UseVisualStyleBackColor = True
        '
        'cmdShowStartButton
        '
        Me.cmdShowStartButton.Location = New System.Drawing.Point(208, 21)
        Me.cmdShowStartButton.Name = "cmdShowStartButton"
        Me.cmdShowStartButton.Size = New System.Drawing.Size(188, 25)
        Me.cmdShowStartButton.TabIndex = 4
        Me.cmdShowStartButton.Text = "Отображать флаг Windows"
        Me.cmdShowStartButton.UseVisualStyleBackColor = True
        '
        'cmdHeight
        '
        Me.cmdHeight.Location = New System.Drawing.Point(253, 343)
        Me.cmdHeight.Name = "cmdHeight"
        Me.cmdHeight.Size = New System.Drawing.Size(92, 25)
        Me.cmdHeight.TabIndex = 3
        Me.cmdHeight.Text = "Высота"
        Me.cmdHeight.UseVisualStyleBackColor = True
        Me.cmdHeight.Visible = False
        '
        'cmdWidth
        '
        Me.cmdWidth.Location = New System.Drawing.Point(253, 312)
        Me.cmdWidth.Name = "cmdWidth"
        Me.cmdWidth.Size = New System.Drawing.Size(92, 25)
        Me.cmdWidth.TabIndex = 2
        Me.cmdWidth.Text = "Ширина"
        Me.cmdWidth.UseVisualStyleBackColor = True
        Me.cmdWidth.Visible = False
        '
        'cmdShowTaskbar
        '
        Me.cmdShowTaskbar.Location = New System.Drawing.Point(3, 21)
        Me.cmdShowTaskbar.Name = "cmdShowTaskbar"
        Me.cmdShowTaskbar.Size = New System.Drawing.Size(199, 25)
        Me.cmdShowTaskbar.TabIndex = 0
        Me.cmdShowTaskbar.Text = "Отображать панель задач"
        Me.cmdShowTaskbar.UseVisualStyleBackColor = True
        '
        'cmdHideTaskbar
        '
        Me.cmdHideTaskbar.Location = New System.Drawing.Point(3, 52)
        Me.cmdHideTaskbar.Name = "cmdHideTaskbar"
        Me.cmdHideTaskbar.Size = New System.Drawing.Size(199, 25)
        Me.cmdHideTaskbar.TabIndex = 1
        Me.cmdHideTaskbar.Text = "Скрыть панель задач"
        Me.cmdHideTaskbar.UseVisualStyleBackColor = True
        '
        'grpDrawing
        '
        Me.grpDrawing.Controls.Add(Me.Label4)
        Me.grpDrawing.Controls.Add(Me.lblDrawingRectangle)
        Me.grpDrawing.Controls.Add(Me.txtDrawRectangle)
        Me.grpDrawing.Controls.Add(Me.cmdDrawRectangle)
        Me.grpDrawing.Controls.Add(Me.lblDrawingPosition)
        Me.grpDrawing.Controls.Add(Me.txtDrawString)
        Me.grpDrawing.Controls.Add(Me.cmdDrawString)
        Me.grpDrawing.Controls.Add(Me.lblDrawingNote)
        Me.grpDrawing.Location = New System.Drawing.Point(6, 477)
        Me.grpDrawing.Name = "grpDrawing"
        Me.grpDrawing.Size = New System.Drawing.Size(533, 177)
        Me.grpDrawing.TabIndex = 3
        Me.grpDrawing.TabStop = False
        Me.grpDrawing.Text = "Drawing.vb"
        Me.grpDrawing.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(141, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(227, 14)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Taskbar will be cleared into a new color."
        '
        'lblDrawingRectangle
        '
        Me.lblDrawingRectangle.AutoSize = True
        Me.lblDrawingRectangle.Location = New System.Drawing.Point(224, 116)
        Me.lblDrawingRectangle.Name = "lblDrawingRectangle"
        Me.lblDrawingRectangle.Size = New System.Drawing.Size(192, 14)
        Me.lblDrawingRectangle.TabIndex = 6
        Me.lblDrawingRectangle.Text = "Enter coordinates; e.g: 0,0,30,30"
        '
        'txtDrawRectangle
        '
        Me.txtDrawRectangle.Location = New System.Drawing.Point(118, 113)
        Me.txtDrawRectangle.Name = "txtDrawRectangle"
        Me.txtDrawRectangle.Size = New System.Drawing.Size(100, 22)
        Me.txtDrawRectangle.TabIndex = 5
        Me.txtDrawRectangle.Text = "0,0,50,50"
        '
        'cmdDrawRectangle
        '
        Me.cmdDrawRectangle.Location = New System.Drawing.Point(6, 114)
        Me.cmdDrawRectangle.Name = "cmdDrawRectangle"
        Me.cmdDrawRectangle.Size = New System.Drawing.Size(106, 23)
        Me.cmdDrawRectangle.TabIndex = 4
        Me.cmdDrawRectangle.Text = "DrawRectangle:"
        Me.cmdDrawRectangle.UseVisualStyleBackColor = True
        '
        'lblDrawingPosition
        '
        Me.lblDrawingPosition.AutoSize = True
        Me.lblDrawingPosition.Location = New System.Drawing.Point(224, 88)
        Me.lblDrawingPosition.Name = "lblDrawingPosition"
        Me.lblDrawingPosition.Size = New System.Drawing.Size(183, 14)
        Me.lblDrawingPosition.TabIndex = 3
        Me.lblDrawingPosition.Text = "Position is set to: (Width / 0, 0)"
        '
        'txtDrawString
        '
        Me.txtDrawString.Location = New System.Drawing.Point(118, 85)
        Me.txtDrawString.Name = "txtDrawString"
        Me.txtDrawString.Size = New System.Drawing.Size(100, 22)
        Me.txtDrawString.TabIndex = 2
        Me.txtDrawString.Text = "TestString"
        '
        'cmdDrawString
        '
        Me.cmdDrawString.Location = New System.Drawing.Point(6, 85)
        Me.cmdDrawString.Name = "cmdDrawString"
        Me.cmdDrawString.Size = New System.Drawing.Size(106, 23)
        Me.cmdDrawString.TabIndex = 1
        Me.cmdDrawString.Text = "DrawString:"
        Me.cmdDrawString.UseVisualStyleBackColor = True
        '
        'lblDrawingNote
        '
        Me.lblDrawingNote.Location = New System.Drawing.Point(6, 18)
        Me.lblDrawingNote.Name = "lblDrawingNote"
        Me.lblDrawingNote.Size = New System.Drawing.Size(521, 64)
        Me.lblDrawingNote.TabIndex = 0
        Me.lblDrawingNote.Text = resources.GetString("lblDrawingNote.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label1.Location = New System.Drawing.Point(402, 254)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(147, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "SuperBar Customizer RTM"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 271)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(555, 20)
        Me.Panel1.TabIndex = 5
        '
        'frmTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(555, 291)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grpDrawing)
        Me.Controls.Add(Me.grpGeneral)
        Me.Controls.Add(Me.cmdHeight)
        Me.Controls.Add(Me.cmdWidth)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTest"
        Me.Text = "CalmeNex.Ru :: SuperBar Customizer"
        Me.grpGeneral.ResumeLayout(False)
        Me.grpDrawing.ResumeLayout(False)
        Me.grpDrawing.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents grpDrawing As System.Windows.Forms.GroupBox
    Friend WithEvents lblDrawingNote As System.Windows.Forms.Label
    Friend WithEvents lblDrawingPosition As System.Windows.Forms.Label
    Friend WithEvents txtDrawString As System.Windows.Forms.TextBox
    Friend WithEvents cmdDrawString As System.Windows.Forms.Button
    Friend WithEvents lblDrawingRectangle As System.Windows.Forms.Label
    Friend WithEvents txtDrawRectangle As System.Windows.Forms.TextBox
    Friend WithEvents cmdDrawRectangle As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdClearTaskBar As System.Windows.Forms.Button
    Friend WithEvents cmdReset As System.Windows.Forms.Button
    Friend WithEvents cmdHideTray As System.Windows.Forms.Button
    Friend WithEvents cmdShowTray As System.Windows.Forms.Button
    Friend WithEvents cmdHideTrayClock As System.Windows.Forms.Button
    Friend WithEvents cmdShowTrayClock As System.Windows.Forms.Button
    Friend WithEvents cmdHideQuickLaunchAndActiveTray As System.Windows.Forms.Button
    Friend WithEvents cmdShowQuickLaunchAndActiveTray As System.Windows.Forms.Button
    Friend WithEvents cmdHideActiveTray As System.Windows.Forms.Button
    Friend WithEvents cmdShowActiveTray As System.Windows.Forms.Button
    Friend WithEvents cmdHideQuickLaunch As System.Windows.Forms.Button
    Friend WithEvents cmdShowQuickLaunch As System.Windows.Forms.Button
    Friend WithEvents cmdHideBoth As System.Windows.Forms.Button
    Friend WithEvents cmdShowBoth As System.Windows.Forms.Button
    Friend WithEvents cmdHideStartButton As System.Windows.Forms.Button
    Friend WithEvents cmdShowStartButton As System.Windows.Forms.Button
    Friend WithEvents cmdHeight As System.Windows.Forms.Button
    Friend WithEvents cmdWidth As System.Windows.Forms.Button
    Friend WithEvents cmdShowTaskbar As System.Windows.Forms.Button
    Friend WithEvents cmdHideTaskbar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
