<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog1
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
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.DefaultButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DelayControl = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ZoomControl = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LensPositionBox = New System.Windows.Forms.ComboBox()
        Me.ResizeButton = New System.Windows.Forms.Button()
        Me.Save_Button = New System.Windows.Forms.Button()
        CType(Me.DelayControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZoomControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(204, 237)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(66, 32)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'DefaultButton
        '
        Me.DefaultButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DefaultButton.Location = New System.Drawing.Point(168, 160)
        Me.DefaultButton.Name = "DefaultButton"
        Me.DefaultButton.Size = New System.Drawing.Size(102, 35)
        Me.DefaultButton.TabIndex = 1
        Me.DefaultButton.Text = "Restore default settings"
        Me.DefaultButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Display time (sec.)"
        '
        'DelayControl
        '
        Me.DelayControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DelayControl.DecimalPlaces = 1
        Me.DelayControl.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.DelayControl.Location = New System.Drawing.Point(119, 24)
        Me.DelayControl.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.DelayControl.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.DelayControl.Name = "DelayControl"
        Me.DelayControl.Size = New System.Drawing.Size(63, 20)
        Me.DelayControl.TabIndex = 3
        Me.DelayControl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.DelayControl.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        Me.DelayControl.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Zoom depth"
        '
        'ZoomControl
        '
        Me.ZoomControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ZoomControl.DecimalPlaces = 1
        Me.ZoomControl.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ZoomControl.Location = New System.Drawing.Point(119, 62)
        Me.ZoomControl.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ZoomControl.Minimum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.ZoomControl.Name = "ZoomControl"
        Me.ZoomControl.Size = New System.Drawing.Size(63, 20)
        Me.ZoomControl.TabIndex = 5
        Me.ZoomControl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ZoomControl.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        Me.ZoomControl.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Lens position"
        '
        'LensPositionBox
        '
        Me.LensPositionBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LensPositionBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LensPositionBox.FormattingEnabled = True
        Me.LensPositionBox.Location = New System.Drawing.Point(119, 101)
        Me.LensPositionBox.MaxDropDownItems = 3
        Me.LensPositionBox.Name = "LensPositionBox"
        Me.LensPositionBox.Size = New System.Drawing.Size(121, 21)
        Me.LensPositionBox.TabIndex = 7
        '
        'ResizeButton
        '
        Me.ResizeButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResizeButton.Location = New System.Drawing.Point(15, 160)
        Me.ResizeButton.Name = "ResizeButton"
        Me.ResizeButton.Size = New System.Drawing.Size(121, 35)
        Me.ResizeButton.TabIndex = 8
        Me.ResizeButton.Text = "Resize magnifying lens"
        Me.ResizeButton.UseVisualStyleBackColor = True
        '
        'Save_Button
        '
        Me.Save_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Save_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Save_Button.Location = New System.Drawing.Point(15, 237)
        Me.Save_Button.Name = "Save_Button"
        Me.Save_Button.Size = New System.Drawing.Size(66, 32)
        Me.Save_Button.TabIndex = 0
        Me.Save_Button.Text = "Save"
        '
        'Dialog1
        '
        Me.AcceptButton = Me.Save_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(282, 281)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.ResizeButton)
        Me.Controls.Add(Me.Save_Button)
        Me.Controls.Add(Me.LensPositionBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ZoomControl)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DelayControl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DefaultButton)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BigType Settings"
        CType(Me.DelayControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZoomControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents DefaultButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DelayControl As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ZoomControl As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LensPositionBox As System.Windows.Forms.ComboBox
    Friend WithEvents ResizeButton As System.Windows.Forms.Button
    Friend WithEvents Save_Button As System.Windows.Forms.Button

End Class
