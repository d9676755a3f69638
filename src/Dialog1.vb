Public Class Dialog1
    Public SwitchState As Boolean

    Public Sub New()
        InitializeComponent()
        ' Save_Button_Click has no Handles clause, so this is its only hookup; adding one would
        ' run it twice.
        AddHandler Save_Button.Click, AddressOf Save_Button_Click
    End Sub

    Private Sub Dialog1_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Keeps the on/off state so Cancel can restore it; the magnifier stays switched off while
        ' this dialog is open.
        SwitchState = Form1.Switch
        Form1.Switch = False

        'Loads previous setting values except from lens size
        DelayControl.Value = Form2.Timer1.Interval / 1000
        ' Form1.Zoom must lie between 1.1 and 10, the control's range, or setting Value throws.
        ZoomControl.Value = Form1.Zoom
        Dim LensPositions As String() = _
            {"Upon the cursor", _
             "Above the cursor", _
             "Below the cursor"}
        LensPositionBox.Items.AddRange(LensPositions)

        LensPositionBox.MaxDropDownItems = LensPositions.Length
        ' The index follows the order of LensPositions, so Form1.LensPosition must be 0 to 2 or
        ' this throws.
        LensPositionBox.SelectedIndex = Form1.LensPosition

        'Alters Form3 object properties for convenience
        With Form3
            .FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            .ShowIcon = False
            .ShowInTaskbar = False
            .Text = "Resize me"
            .ClientSize = Form2.Size
            .Label1.Text = "Resize me!" & vbCrLf & "Size in pixels= " & .ClientSize.ToString()
        End With

        'This forces to redraw the controls
        Refresh()
    End Sub
    Private Sub ResizeButton_Click(sender As Object, e As System.EventArgs) Handles ResizeButton.Click
        'Spawns Form3 for resizing
        Form3.Enabled = True
        Form3.Visible = True
    End Sub
    Private Sub DefaultButton_Click(sender As Object, e As System.EventArgs) Handles DefaultButton.Click
        'Sets all explicit values to the default ones
        DelayControl.Value = 2
        ZoomControl.Value = 2
        LensPositionBox.SelectedIndex = 0
        Form3.ClientSize = New Size(200, 36)

        Form3.Refresh()
        Me.Refresh()
    End Sub
    Private Sub Save_Button_Click(sender As System.Object, e As System.EventArgs)
        Form2.Timer1.Interval = DelayControl.Value * 1000
        Form1.Zoom = ZoomControl.Value
        Form1.LensPosition = LensPositionBox.SelectedIndex
        Form2.Size = Form3.ClientSize
        Form1.UpdateLens()
        ' Then as Cancel: Form3 hidden, the switch restored, the dialog closed.
        Cancel_Button_Click(sender, e)
    End Sub
    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Form3.Enabled = False
        Form3.Hide()
        Form1.Switch = SwitchState
        Me.Close()
    End Sub
    Private Sub Dialog1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Closed from its title bar too, the dialog gives the magnifier back its on/off state.
        Form1.Switch = SwitchState
    End Sub

End Class
