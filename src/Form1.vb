' Shows a magnified copy of the text around the typing caret in the focused window whenever a
' character key is released. The keyboard hook raises KbHook_KeyUp, which finds the caret through
' Win32, copies a screen area around it into LensBmp and shows that bitmap in Form2, placed by
' LensOffset. UpdateLens must run whenever Zoom, LensPosition or Form2's size changes, because the
' key handler only reads the geometry that UpdateLens derives. The rest of this form turns the
' lens on and off, hides the window to the tray when minimized, and opens the settings dialog or a
' web page.
Imports System.Runtime.InteropServices
Public Class Form1

    Public Shared Switch As Boolean
    Public Shared Zoom As Single
    Public Shared ZoomedSize As Size
    Public Shared LensBmp As Bitmap
    ''' <summary>
    ''' Lens placement: 0 on the caret, 1 above it, 2 below it.
    ''' </summary>
    Public Shared LensPosition As Byte
    Public Shared LensOffset As Integer
    Public Shared HideLens As Boolean

    <StructLayout(LayoutKind.Sequential)>
    Private Structure RECT
        Friend rLeft As Integer
        Friend rTop As Integer
        Friend rRight As Integer
        Friend rBottom As Integer
    End Structure

    ''' <summary>
    ''' Passed by reference to GetGUIThreadInfo, so the field order and sizes must follow the Win32
    ''' structure exactly.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Structure GUITHREADINFO
        Friend cbSize As Integer
        Friend flags As Integer
        Friend hwndActive As IntPtr
        Friend hwndFocus As IntPtr
        Friend hwndCapture As IntPtr
        Friend hwndMenuOwner As IntPtr
        Friend hwndMoveSize As IntPtr
        Friend hwndCaret As IntPtr
        Friend rcCaret As RECT
    End Structure

    <DllImport("user32.dll", EntryPoint:="MapVirtualKey", CharSet:=CharSet.Auto)>
    Public Shared Function MapVirtualKey(uCode As Integer, nMapType As Integer) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="ClientToScreen")>
    Private Shared Function ClientToScreen(ByVal hWnd As IntPtr, ByRef lpPoint As System.Drawing.Point) As Boolean
    End Function

    Private Declare Function GetGUIThreadInfo Lib "user32" (dwthreadid As Integer, ByRef lpguithreadinfo As GUITHREADINFO) As Integer

    ''' <summary>
    ''' Each key release it reports arrives in KbHook_KeyUp.
    ''' </summary>
    Private WithEvents KbHook As New KeyboardHook

    Public Sub New()
        InitializeComponent()
        ' Form1_Load has no Handles clause, so it is attached here.
        AddHandler Me.Load, AddressOf Form1_Load
    End Sub

    Private Sub Form1_Load(sender As Object, e As System.EventArgs)
        ' The defaults that "Restore default settings" gives.
        Form2.Timer1.Interval = 2000
        Zoom = 2
        LensPosition = 0
        Form2.Size = New Size(200, 36)
        ' Must follow the settings above, because it reads Zoom, LensPosition and Form2's size.
        UpdateLens()
        ' The designer's label reads "BigType is ON": the button handler keeps everything in step.
        SwitchButton_Click(sender, e)
    End Sub

    ' The lens geometry that follows from Zoom, LensPosition and the lens (Form2) size.
    Public Shared Sub UpdateLens()
        ' Zoom divides the lens size: a 200x36 lens at zoom 2 captures a 100x18 area. Odd results
        ' round on conversion, for example 37 / 2 gives 18.
        ZoomedSize = New Size(Form2.Width / Zoom, Form2.Height / Zoom)
        LensBmp = New Bitmap(ZoomedSize.Width, ZoomedSize.Height)
        ' Upon the cursor the lens covers the captured area, so it is hidden during the capture;
        ' above or below, it sits just clear of that area.
        HideLens = (LensPosition = 0)
        Select Case LensPosition
            Case 1
                LensOffset = -(Form2.Height + ZoomedSize.Height) / 2
            Case 2
                LensOffset = (Form2.Height + ZoomedSize.Height) / 2
            Case Else
                LensOffset = 0
        End Select
    End Sub

    Private Sub KbHook_KeyUp(Keycode As System.Windows.Forms.Keys) Handles KbHook.KeyUp
        Dim Pos As New Point
        Dim GUI As New GUITHREADINFO
        Dim VirtualKey As UInteger
        If Not Switch Then Exit Sub
        Try
            ' Map type 2 asks for the key's unshifted character and yields 0 for keys that have
            ' none, such as arrows or Shift, so those keys leave the lens alone.
            VirtualKey = MapVirtualKey(Keycode, 2)
        Catch ex As Exception
            Exit Sub
        End Try
        If VirtualKey <> 0 Then
            If VirtualKey = 13 Then Exit Sub        ' ENTER KEY
            If VirtualKey = 9 Then Exit Sub        ' TAB KEY
            If VirtualKey = 27 Then Exit Sub        ' ESC KEY
            Form2.Timer1.Stop()
            ' Win32 rejects the call unless cbSize is set first. Thread id 0 asks about the
            ' foreground thread.
            GUI.cbSize = Marshal.SizeOf(GUI)
            If GetGUIThreadInfo(0, GUI) = 0 OrElse GUI.hwndCaret = IntPtr.Zero Then
                ' The call failed or the window has no caret: there is no typing spot to show, so the
                ' lens stays as it was and its display time counts from this key.
                Form2.Timer1.Start()
                Exit Sub
            End If
            Pos.X = GUI.rcCaret.rLeft
            ' Aims at the caret's vertical middle, so the capture is centred on the text line.
            Pos.Y = GUI.rcCaret.rTop + CInt((GUI.rcCaret.rBottom - GUI.rcCaret.rTop) / 2)
            ' Caret coordinates are relative to the caret's window; Pos is converted to screen
            ' coordinates in place.
            ClientToScreen(GUI.hwndCaret, Pos)

            Using g As Graphics = Graphics.FromImage(LensBmp)
                If HideLens Then Form2.Visible = False
                ' Subtracting half the capture size centres the caret in the bitmap, for example x
                ' - 50 and y - 9 for a 100x18 area.
                g.CopyFromScreen(Pos.X - ZoomedSize.Width / 2, Pos.Y - ZoomedSize.Height / 2, 0, 0, ZoomedSize)
                If HideLens Then Form2.Visible = True
            End Using

            With Form2
                .PictureBox1.Image = LensBmp
                Pos.X -= (.Width / 2)
                Pos.Y -= (.Height / 2 - LensOffset)
                .Location = Pos
                .Show()
                ' Restarting the timer makes the display time count from this key.
                .Timer1.Start()
            End With
            Pos = Nothing
            GUI = Nothing
            VirtualKey = Nothing
        End If
    End Sub

    Private Sub Form1_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            ' Minimizing moves the window to the tray; NotifyIcon1_MouseDoubleClick brings it
            ' back.
            Me.Hide()
            NotifyIcon1.Visible = True
        End If
    End Sub

    Private Sub SwitchButton_Click(sender As System.Object, e As System.EventArgs) Handles SwitchButton.Click
        ' The button text names the action on offer, so it reads the opposite of the current
        ' state. It flips separately from Switch, which sets the label.
        If SwitchButton.Text = "Switch On" Then
            SwitchButton.Text = "Switch Off"
        Else
            SwitchButton.Text = "Switch On"
        End If
        SwitchToolStripMenuItem.Text = SwitchButton.Text
        ' Switch starts False, so the first call, from Form1_Load, turns the lens on.
        Switch = Not Switch
        If Switch Then
            SwitchLabel.Text = "BigType is ON"
            SwitchLabel.ForeColor = Color.Green
        Else
            SwitchLabel.Text = "BigType is OFF"
            SwitchLabel.ForeColor = Color.Red
        End If
    End Sub

    ' Mono's NotifyIcon does not join the components container that Dispose empties, and its
    ' finalizer then hangs or crashes the exit: it is disposed with the form here.
    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        NotifyIcon1.Dispose()
    End Sub

    Private Sub QuitButton_Click(sender As System.Object, e As System.EventArgs) Handles QuitButton.Click
        Me.Close()
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
        NotifyIcon1.Visible = False
    End Sub

    Private Sub ShowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShowToolStripMenuItem.Click
        ' Passes Nothing as the event arguments, which the handler never reads.
        NotifyIcon1_MouseDoubleClick(Me, Nothing)
    End Sub

    Private Sub SwitchToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SwitchToolStripMenuItem.Click
        ' The menu item and the button share one toggle, so their texts and Switch stay in step.
        SwitchButton_Click(sender, e)
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        Dialog1.Show()
    End Sub

    Private Sub QuitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles QuitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub DisplayWebPage(ByVal WebPage As String)
        Try
            Me.Cursor = Cursors.AppStarting
            ' Starting a URL opens it with the system's default handler.
            Process.Start(WebPage)
        Catch ex As Exception
            MsgBox("Unable to start browser" + vbCrLf + ex.Message, MsgBoxStyle.Information)
        Finally
            ' Runs in Finally, so the busy cursor is cleared even when starting the page fails.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Paypal_Click(sender As System.Object, e As System.EventArgs) Handles Paypal.Click
        DisplayWebPage("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
    End Sub

    Private Sub Help_Click(sender As System.Object, e As System.EventArgs) Handles Help.Click
        DisplayWebPage("http://helpsite.example/bigtype/")
    End Sub

    Private Sub Help_MouseHover(sender As Object, e As System.EventArgs) Handles Help.MouseHover
        ' Swaps in the highlighted icon while the pointer is over the button; Help_MouseLeave puts
        ' the plain one back.
        Help.BackgroundImage = My.Resources.Resources.question2
    End Sub

    Private Sub Help_MouseLeave(sender As Object, e As System.EventArgs) Handles Help.MouseLeave
        Help.BackgroundImage = My.Resources.Resources.question
    End Sub

    Private Sub SetupButton_Click(sender As System.Object, e As System.EventArgs) Handles SetupButton.Click
        ' Opens the same settings dialog as the tray menu's Settings item.
        Dialog1.Show()
    End Sub

End Class
