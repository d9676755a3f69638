' The jobs of BigType run through its own forms on an X display, with stubs/user32 on LD_LIBRARY_PATH.
' Keys are typed with xdotool, so that they reach KbHook_KeyUp through the global hook.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class BigTypeTests
    Implements IDisposable

    ' VB's default form instances, per thread as the program uses them.
    Private ReadOnly Forms As BigType.My.MyProject.MyForms = BigType.My.MyProject.Forms
    Private ReadOnly Main As Form1

    ' Starts as the program does: a Form1 whose Load switches it on from OFF.
    Public Sub New()
        Form1.Switch = False
        Main = Forms.Form1
        Main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Keys still on their way are handled before the forms go.
        Pump(Milliseconds:=300)
        For Each Shown As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Shown.Dispose()
        Next
        ' Once Form1 is let go, its KeyboardHook is finalized and unhooks, as at the program's end.
        Forms.Form1 = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    Private Shared Sub Pump(Optional Until As Func(Of Boolean) = Nothing, Optional Milliseconds As Integer = 1000)
        Dim Watch = Stopwatch.StartNew()
        While Watch.ElapsedMilliseconds < Milliseconds AndAlso (Until Is Nothing OrElse Not Until())
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Friend Shared Sub Xdotool(Arguments As String)
        Using Tool = Process.Start(New ProcessStartInfo("xdotool", Arguments) With {.UseShellExecute = False})
            Tool.WaitForExit()
        End Using
    End Sub

    ' Types a key with the pointer, which the user32 stand-in takes as the caret, at a screen point.
    Friend Shared Sub TypeAt(Where As Point, Keys As String)
        Xdotool("mousemove " & Where.X & " " & Where.Y)
        Xdotool("key " & Keys)
    End Sub

    Private Function OpenSetup() As Dialog1
        Main.SetupButton.PerformClick()
        Pump(Function() Forms.Dialog1.Visible)
        Return Forms.Dialog1
    End Function

    <Fact>
    Public Sub Start_LoadsSwitchedOnWithDefaultSettings()
        Assert.True(Form1.Switch)
        Assert.Equal("Switch Off", Main.SwitchButton.Text)
        Assert.Equal("Switch Off", Main.SwitchToolStripMenuItem.Text)
        Assert.Equal("BigType is ON", Main.SwitchLabel.Text)
        Assert.Equal(Color.Green, Main.SwitchLabel.ForeColor)
        Assert.NotNull(Main.Title.Image)
        Assert.NotNull(Main.NotifyIcon1.Icon)
        Assert.Equal(2000, Forms.Form2.Timer1.Interval)
        Assert.Equal(2.0F, Form1.Zoom)
        Assert.Equal(0, Form1.LensPosition)
        Assert.Equal(New Size(200, 36), Forms.Form2.Size)
        Assert.Equal(New Size(100, 18), Form1.ZoomedSize)
        Assert.Equal(Form1.ZoomedSize, Form1.LensBmp.Size)
        Assert.True(Form1.HideLens)
        Assert.Equal(0, Form1.LensOffset)
    End Sub

    <Fact>
    Public Sub Switch_ButtonAndTrayItemKeepEverythingInStep()
        Main.SwitchButton.PerformClick()
        Assert.False(Form1.Switch)
        Assert.Equal("Switch On", Main.SwitchButton.Text)
        Assert.Equal("Switch On", Main.SwitchToolStripMenuItem.Text)
        Assert.Equal("BigType is OFF", Main.SwitchLabel.Text)
        Assert.Equal(Color.Red, Main.SwitchLabel.ForeColor)
        Main.SwitchToolStripMenuItem.PerformClick()
        Assert.True(Form1.Switch)
        Assert.Equal("Switch Off", Main.SwitchButton.Text)
        Assert.Equal("BigType is ON", Main.SwitchLabel.Text)
    End Sub

    <Fact>
    Public Sub TypedKey_ShowsTheCaretAreaEnlargedUntilTheDisplayTimeAfterTheLatestKey()
        Dim Lens = Forms.Form2
        Lens.Timer1.Interval = 1000
        ' The centre of the white title picture: the captured area lies inside it.
        Dim Caret = Main.Title.PointToScreen(New Point(71, 31))
        Pump(Milliseconds:=500)
        TypeAt(Caret, "a")
        Pump(Function() Lens.Visible, 5000)
        Assert.True(Lens.Visible)
        Assert.Same(Form1.LensBmp, Lens.PictureBox1.Image)
        Assert.Equal(Color.White.ToArgb(), Form1.LensBmp.GetPixel(50, 9).ToArgb())
        Assert.Equal(New Point(Caret.X - 100, Caret.Y - 18), Lens.Location)
        ' A second key restarts the display time.
        Pump(Milliseconds:=600)
        Xdotool("key b")
        Pump(Milliseconds:=600)
        Assert.True(Lens.Visible)
        ' A key where there is no caret (the bare desktop, to the stand-in) leaves the lens as it was.
        TypeAt(New Point(1000, 740), "c")
        Pump(Milliseconds:=300)
        Assert.True(Lens.Visible)
        Assert.Equal(New Point(Caret.X - 100, Caret.Y - 18), Lens.Location)
        Pump(Function() Not Lens.Visible, 3000)
        Assert.False(Lens.Visible)
    End Sub

    <Fact>
    Public Sub KeysThatTypeNothingOrEnterTabEsc_AndTheOffSwitch_ShowNoLens()
        Dim Lens = Forms.Form2
        TypeAt(Main.PointToScreen(New Point(60, 60)), "Return Tab Escape Shift_L Left Down")
        Pump()
        Assert.False(Lens.Visible)
        Main.SwitchButton.PerformClick()
        Xdotool("key a")
        Pump()
        Assert.False(Lens.Visible)
        ' The same key, switched on, shows the lens: the keys above did reach the program.
        Main.SwitchButton.PerformClick()
        Xdotool("key a")
        Pump(Function() Lens.Visible, 5000)
        Assert.True(Lens.Visible)
    End Sub

    <Fact>
    Public Sub Setup_ShowsCurrentSettingsAndSuspendsTheMagnifier_CancelChangesNothing()
        Dim Settings = OpenSetup()
        Assert.Equal(2D, Settings.DelayControl.Value)
        Assert.Equal(2D, Settings.ZoomControl.Value)
        Assert.Equal("Upon the cursor", Settings.LensPositionBox.Text)
        Assert.False(Form1.Switch)
        Settings.DelayControl.Value = 5
        Settings.ZoomControl.Value = 3
        Settings.LensPositionBox.SelectedIndex = 2
        Forms.Form3.ClientSize = New Size(300, 80)
        Settings.Cancel_Button.PerformClick()
        Assert.True(Form1.Switch)
        Assert.False(Settings.Visible)
        Assert.Equal(2000, Forms.Form2.Timer1.Interval)
        Assert.Equal(2.0F, Form1.Zoom)
        Assert.Equal(0, Form1.LensPosition)
        Assert.Equal(New Size(200, 36), Forms.Form2.Size)
        ' Closed from its title bar, the dialog too gives the magnifier back its state.
        OpenSetup().Close()
        Assert.True(Form1.Switch)
    End Sub

    <Fact>
    Public Sub ResizeLens_OpensTheResizeWindowThatShowsItsSize_AndClosingOnlyHidesIt()
        Dim Settings = OpenSetup()
        Settings.ResizeButton.PerformClick()
        Dim Resize = Forms.Form3
        Assert.True(Resize.Visible)
        Resize.ClientSize = New Size(300, 80)
        Assert.Equal("Resize me!" & vbCrLf & "Size in pixels= {Width=300, Height=80}", Resize.Label1.Text)
        Resize.Close()
        Assert.False(Resize.IsDisposed)
        Assert.False(Resize.Visible)
    End Sub

    <Theory>
    <InlineData(0, 0, True)>
    <InlineData(1, -50, False)>
    <InlineData(2, 50, False)>
    Public Sub Save_AppliesTheSettingsAndTheLensGeometry(Position As Integer, Offset As Integer, Hidden As Boolean)
        Dim Settings = OpenSetup()
        Settings.DelayControl.Value = 1.5D
        Settings.ZoomControl.Value = 4
        Settings.LensPositionBox.SelectedIndex = Position
        Forms.Form3.ClientSize = New Size(300, 80)
        Settings.Save_Button.PerformClick()
        Assert.Equal(1500, Forms.Form2.Timer1.Interval)
        Assert.Equal(4.0F, Form1.Zoom)
        Assert.Equal(Position, Form1.LensPosition)
        Assert.Equal(New Size(300, 80), Forms.Form2.Size)
        Assert.Equal(New Size(75, 20), Form1.ZoomedSize)
        Assert.Equal(Form1.ZoomedSize, Form1.LensBmp.Size)
        Assert.Equal(Offset, Form1.LensOffset)
        Assert.Equal(Hidden, Form1.HideLens)
        Assert.True(Form1.Switch)
        Assert.False(Settings.Visible)
    End Sub

    <Fact>
    Public Sub RestoreDefaults_ThenSave_GivesTheDefaultLens()
        Dim Settings = OpenSetup()
        Settings.DelayControl.Value = 5
        Settings.ZoomControl.Value = 4
        Settings.LensPositionBox.SelectedIndex = 1
        Forms.Form3.ClientSize = New Size(300, 80)
        Settings.DefaultButton.PerformClick()
        Assert.Equal("Upon the cursor", Settings.LensPositionBox.Text)
        Settings.Save_Button.PerformClick()
        Assert.Equal(2000, Forms.Form2.Timer1.Interval)
        Assert.Equal(2.0F, Form1.Zoom)
        Assert.Equal(New Size(200, 36), Forms.Form2.Size)
        Assert.Equal(New Size(100, 18), Form1.ZoomedSize)
        Assert.Equal(0, Form1.LensOffset)
    End Sub

    ' Only a window manager minimizes a window: icewm is started for this test alone.
    <Fact>
    Public Sub Minimize_HidesTheWindowAndShowsTheTrayIcon()
        Dim WindowManager = Process.Start(New ProcessStartInfo("icewm") With {.UseShellExecute = False})
        Try
            Pump(Milliseconds:=1500)
            Main.WindowState = FormWindowState.Minimized
            Pump(Function() Not Main.Visible, 5000)
            Assert.False(Main.Visible)
            Assert.True(Main.NotifyIcon1.Visible)
        Finally
            WindowManager.Kill()
            WindowManager.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub TrayShow_BringsTheHiddenWindowBack()
        Main.Hide()
        Main.NotifyIcon1.Visible = True
        Main.ShowToolStripMenuItem.PerformClick()
        Assert.True(Main.Visible)
        Assert.Equal(FormWindowState.Normal, Main.WindowState)
        Assert.False(Main.NotifyIcon1.Visible)
    End Sub

    <Fact>
    Public Sub HelpPicture_SwapsItsImageWhileHovered()
        Dim Raise = Function(Name As String) GetType(Control).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.Help, {EventArgs.Empty})
        Raise("OnMouseHover")
        Assert.Equal(Color.FromArgb(&HDD, &HDD, &HDD).ToArgb(), CType(Main.Help.BackgroundImage, Bitmap).GetPixel(1, 1).ToArgb())
        Raise("OnMouseLeave")
        Assert.Equal(Color.White.ToArgb(), CType(Main.Help.BackgroundImage, Bitmap).GetPixel(1, 1).ToArgb())
    End Sub

End Class

' As a user runs it, with no other BigType window open and a desktop with a system tray (icewm's): the
' program starts, a key goes through the hook, and Quit ends the process cleanly.
Public Class ProgramTests

    <Fact>
    Public Sub Program_StartsAndQuitEndsIt()
        ' The program's own build output, beside its dependencies, as the README's start command runs it.
        Dim Exe = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory.Replace("tests/BigType.Tests", "src"), "BigType.exe")
        Dim WindowManager = Process.Start(New ProcessStartInfo("icewm") With {.UseShellExecute = False})
        Threading.Thread.Sleep(1500)
        Dim Program = Process.Start(New ProcessStartInfo("mono", """" & Exe & """") With {.UseShellExecute = False})
        Try
            ' WIDTH and HEIGHT of the program's window, once it is shown.
            Dim Geometry As New Dictionary(Of String, Integer)
            Dim Watch = Stopwatch.StartNew()
            While Not Geometry.ContainsKey("HEIGHT") AndAlso Watch.ElapsedMilliseconds < 20000
                Threading.Thread.Sleep(200)
                Dim Search = New ProcessStartInfo("xdotool", "search --onlyvisible --name ^BigType$ getwindowgeometry --shell") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                For Each Line In Process.Start(Search).StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    Geometry(Line.Split("="c)(0)) = CInt(Line.Split("="c)(1))
                Next
            End While
            Assert.True(Geometry.ContainsKey("HEIGHT"))
            Assert.False(Program.HasExited)
            BigTypeTests.TypeAt(New Point(Geometry("X") + 60, Geometry("Y") + 60), "a")
            ' The Quit button's centre, (284, 146) in the designer's 334x170 client area, scaled as shown.
            BigTypeTests.Xdotool("mousemove --window " & Geometry("WINDOW") & " " & 284 * Geometry("WIDTH") \ 334 & " " & 146 * Geometry("HEIGHT") \ 170)
            Threading.Thread.Sleep(300)
            BigTypeTests.Xdotool("click 1")
            Assert.True(Program.WaitForExit(10000))
            Assert.Equal(0, Program.ExitCode)
        Finally
            If Not Program.HasExited Then Program.Kill()
            WindowManager.Kill()
            WindowManager.WaitForExit()
        End Try
    End Sub

End Class
