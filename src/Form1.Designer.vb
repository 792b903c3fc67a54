<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Me.btnInvert = New System.Windows.Forms.Button()
        Me.mnuToggleRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuColumnOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuColumnOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRowOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRowOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.conStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuToggleColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCode = New System.Windows.Forms.Button()
        Me.lstFrames = New System.Windows.Forms.ListBox()
        Me.numDelay = New System.Windows.Forms.NumericUpDown()
        Me.btnRestart = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnMoveDown = New System.Windows.Forms.Button()
        Me.btnMoveUp = New System.Windows.Forms.Button()
        Me.btnRight = New System.Windows.Forms.Button()
        Me.btnLeft = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnInsertBlank = New System.Windows.Forms.Button()
        Me.conStrip.SuspendLayout()
        CType(Me.numDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnInvert
        '
        Me.btnInvert.Location = New System.Drawing.Point(203, 293)
        Me.btnInvert.Margin = New System.Windows.Forms.Padding(2)
        Me.btnInvert.Name = "btnInvert"
        Me.btnInvert.Size = New System.Drawing.Size(45, 38)
        Me.btnInvert.TabIndex = 32
        Me.btnInvert.Text = "Invert"
        Me.btnInvert.UseVisualStyleBackColor = True
        '
        'mnuToggleRow
        '
        Me.mnuToggleRow.Name = "mnuToggleRow"
        Me.mnuToggleRow.Size = New System.Drawing.Size(174, 22)
        Me.mnuToggleRow.Text = "Toggle Row"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(171, 6)
        '
        'mnuColumnOff
        '
        Me.mnuColumnOff.Name = "mnuColumnOff"
        Me.mnuColumnOff.Size = New System.Drawing.Size(174, 22)
        Me.mnuColumnOff.Text = "Whole Column &Off"
        '
        'mnuColumnOn
        '
        Me.mnuColumnOn.Name = "mnuColumnOn"
        Me.mnuColumnOn.Size = New System.Drawing.Size(174, 22)
        Me.mnuColumnOn.Text = "Whole &Column On"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(171, 6)
        '
        'mnuRowOff
        '
        Me.mnuRowOff.Name = "mnuRowOff"
        Me.mnuRowOff.Size = New System.Drawing.Size(174, 22)
        Me.mnuRowOff.Text = "Whole Row &Off"
        '
        'mnuRowOn
        '
        Me.mnuRowOn.Name = "mnuRowOn"
        Me.mnuRowOn.Size = New System.Drawing.Size(174, 22)
        Me.mnuRowOn.Text = "Whole &Row On"
        '
        'conStrip
        '
        Me.conStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRowOn, Me.mnuRowOff, Me.ToolStripSeparator2, Me.mnuColumnOn, Me.mnuColumnOff, Me.ToolStripSeparator1, Me.mnuToggleRow, Me.mnuToggleColumn})
        Me.conStrip.Name = "conStrip"
        Me.conStrip.Size = New System.Drawing.Size(175, 148)
        '
        'mnuToggleColumn
        '
        Me.mnuToggleColumn.Name = "mnuToggleColumn"
        Me.mnuToggleColumn.Size = New System.Drawing.Size(174, 22)
        Me.mnuToggleColumn.Text = "Toggle Column"
        '
        'btnCode
        '
        Me.btnCode.Location = New System.Drawing.Point(109, 365)
        Me.btnCode.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCode.Name = "btnCode"
        Me.btnCode.Size = New System.Drawing.Size(45, 38)
        Me.btnCode.TabIndex = 31
        Me.btnCode.Text = "Code"
        Me.btnCode.UseVisualStyleBackColor = True
        '
        'lstFrames
        '
        Me.lstFrames.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstFrames.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstFrames.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFrames.FormattingEnabled = True
        Me.lstFrames.ItemHeight = 26
        Me.lstFrames.Items.AddRange(New Object() {"Frame 0"})
        Me.lstFrames.Location = New System.Drawing.Point(303, 11)
        Me.lstFrames.Margin = New System.Windows.Forms.Padding(2)
        Me.lstFrames.Name = "lstFrames"
        Me.lstFrames.Size = New System.Drawing.Size(179, 392)
        Me.lstFrames.TabIndex = 19
        '
        'numDelay
        '
        Me.numDelay.Font = New System.Drawing.Font("Courier New", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numDelay.Increment = New Decimal(New Integer() {25, 0, 0, 0})
        Me.numDelay.Location = New System.Drawing.Point(208, 369)
        Me.numDelay.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numDelay.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numDelay.Name = "numDelay"
        Me.numDelay.Size = New System.Drawing.Size(88, 31)
        Me.numDelay.TabIndex = 36
        Me.numDelay.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'btnRestart
        '
        Me.btnRestart.Image = My.Resources.Resources.bomb
        Me.btnRestart.Location = New System.Drawing.Point(486, 304)
        Me.btnRestart.Margin = New System.Windows.Forms.Padding(2)
        Me.btnRestart.Name = "btnRestart"
        Me.btnRestart.Size = New System.Drawing.Size(45, 38)
        Me.btnRestart.TabIndex = 37
        Me.btnRestart.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.diskette
        Me.btnSave.Location = New System.Drawing.Point(60, 365)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(2)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(45, 38)
        Me.btnSave.TabIndex = 35
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnLoad
        '
        Me.btnLoad.Image = My.Resources.Resources.folder
        Me.btnLoad.Location = New System.Drawing.Point(11, 365)
        Me.btnLoad.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(45, 38)
        Me.btnLoad.TabIndex = 34
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.Image = My.Resources.Resources.lcd_tv
        Me.btnPreview.Location = New System.Drawing.Point(158, 365)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(2)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(45, 38)
        Me.btnPreview.TabIndex = 33
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Image = My.Resources.Resources.layer_remove
        Me.btnRemove.Location = New System.Drawing.Point(486, 240)
        Me.btnRemove.Margin = New System.Windows.Forms.Padding(2)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(45, 38)
        Me.btnRemove.TabIndex = 29
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Image = My.Resources.Resources.arrow_down
        Me.btnMoveDown.Location = New System.Drawing.Point(486, 170)
        Me.btnMoveDown.Margin = New System.Windows.Forms.Padding(2)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(45, 38)
        Me.btnMoveDown.TabIndex = 28
        Me.btnMoveDown.UseVisualStyleBackColor = True
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Image = My.Resources.Resources.arrow_up
        Me.btnMoveUp.Location = New System.Drawing.Point(486, 126)
        Me.btnMoveUp.Margin = New System.Windows.Forms.Padding(2)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(45, 38)
        Me.btnMoveUp.TabIndex = 27
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'btnRight
        '
        Me.btnRight.AutoSize = True
        Me.btnRight.Image = My.Resources.Resources.arrow_right
        Me.btnRight.Location = New System.Drawing.Point(155, 293)
        Me.btnRight.Margin = New System.Windows.Forms.Padding(2)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(45, 38)
        Me.btnRight.TabIndex = 26
        Me.btnRight.UseVisualStyleBackColor = True
        '
        'btnLeft
        '
        Me.btnLeft.AutoSize = True
        Me.btnLeft.Image = My.Resources.Resources.arrow_left
        Me.btnLeft.Location = New System.Drawing.Point(107, 293)
        Me.btnLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(45, 38)
        Me.btnLeft.TabIndex = 25
        Me.btnLeft.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.AutoSize = True
        Me.btnDown.Image = My.Resources.Resources.arrow_down
        Me.btnDown.Location = New System.Drawing.Point(59, 293)
        Me.btnDown.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(45, 38)
        Me.btnDown.TabIndex = 24
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.AutoSize = True
        Me.btnUp.Image = My.Resources.Resources.arrow_up
        Me.btnUp.Location = New System.Drawing.Point(11, 293)
        Me.btnUp.Margin = New System.Windows.Forms.Padding(2)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(45, 38)
        Me.btnUp.TabIndex = 23
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Image = My.Resources.Resources.page
        Me.btnClear.Location = New System.Drawing.Point(251, 293)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(45, 38)
        Me.btnClear.TabIndex = 22
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Image = My.Resources.Resources.page_white_copy
        Me.btnCopy.Location = New System.Drawing.Point(486, 55)
        Me.btnCopy.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(45, 38)
        Me.btnCopy.TabIndex = 21
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnInsertBlank
        '
        Me.btnInsertBlank.Image = My.Resources.Resources.plus
        Me.btnInsertBlank.Location = New System.Drawing.Point(486, 11)
        Me.btnInsertBlank.Margin = New System.Windows.Forms.Padding(2)
        Me.btnInsertBlank.Name = "btnInsertBlank"
        Me.btnInsertBlank.Size = New System.Drawing.Size(45, 38)
        Me.btnInsertBlank.TabIndex = 20
        Me.btnInsertBlank.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(541, 411)
        Me.Controls.Add(Me.btnRestart)
        Me.Controls.Add(Me.numDelay)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.btnInvert)
        Me.Controls.Add(Me.btnCode)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnMoveDown)
        Me.Controls.Add(Me.btnMoveUp)
        Me.Controls.Add(Me.btnRight)
        Me.Controls.Add(Me.btnLeft)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.btnInsertBlank)
        Me.Controls.Add(Me.lstFrames)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "MICRO:BIT ANIMATION"
        Me.conStrip.ResumeLayout(False)
        CType(Me.numDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnInvert As System.Windows.Forms.Button
    Friend WithEvents mnuToggleRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuColumnOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuColumnOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRowOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRowOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents conStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuToggleColumn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCode As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnMoveDown As System.Windows.Forms.Button
    Friend WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents btnRight As System.Windows.Forms.Button
    Friend WithEvents btnLeft As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnInsertBlank As System.Windows.Forms.Button
    Friend WithEvents lstFrames As System.Windows.Forms.ListBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents numDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnRestart As System.Windows.Forms.Button

End Class
