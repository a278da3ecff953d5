Imports System.Reflection

''' <summary>
''' Drives the real Form1 through its controls: events that a property raises are raised that way,
''' mouse clicks and timer ticks through the controls' own OnMouseUp and OnTick, so a handler left
''' unjoined fails its test. The form's timers are stopped so that only the test ticks them.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' Calling Show first raises Load, so the designer values are already computed when a test
    ''' starts. Disabling both timers after Show also cancels any start made during loading, so
    ''' every countdown step in these tests comes from Tick.
    ''' </summary>
    Private Shared Function NewForm() As Form1
        Dim f As New Form1
        f.Show()
        f.ctrl_51_Stoppuhr1000.Enabled = False
        f.ctrl_52_Stoppuhr0100.Enabled = False
        Return f
    End Function

    Private Shared Sub MouseUp(target As Control, button As MouseButtons)
        ' The protected OnMouseUp is reached by reflection, so the control's MouseUp handlers run
        ' just as they would for a real release. The click count is 1 and the position is (0, 0),
        ' so a handler that reads the position sees the control's corner.
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {New MouseEventArgs(button, 1, 0, 0, 0)})
    End Sub

    Private Shared Sub Tick(timer As Timer, Optional count As Integer = 1)
        For i As Integer = 1 To count
            ' OnTick raises Tick whether or not the timer is enabled, so a disabled timer still
            ' advances the form by exactly one step per loop.
            GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(timer, {EventArgs.Empty})
        Next
    End Sub

    ''' <summary>Runs the action, closes the message box it opens and returns the box's text.</summary>
    Private Shared Function MessageOf(action As Action) As String
        ' The message box is modal, so action() blocks until the box closes. The closer timer
        ' keeps ticking inside the box's own message loop on the same thread. If the action opens
        ' no box, no loop runs, the timer never ticks before Dispose, and the method returns
        ' Nothing.
        Dim text As String = Nothing
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms
                    If Not TypeOf box Is Form1 Then
                        ' Any open form other than Form1 is taken as the box. All of its private
                        ' String fields are joined with line feeds, so callers check with Contains
                        ' rather than Equal.
                        text = String.Join(vbLf, From field In box.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                                                 Where field.FieldType Is GetType(String) Select CStr(field.GetValue(box)))
                        ' The timer is stopped before Close so that a later tick cannot run on a
                        ' box that is being closed.
                        closer.Stop()
                        box.Close()
                        Exit For
                    End If
                Next
            End Sub
        closer.Start()
        action()
        closer.Dispose()
        Return text
    End Function

    Private Shared Function Results(f As Form1) As String
        ' Torpedo time, lead distance, lead angle and stopwatch are joined with spaces so that one
        ' assertion checks the whole firing solution.
        Return f.ctrl_03_TorpZeit.Text & " " & f.ctrl_06_VorhStr.Text & " " & f.ctrl_08_VorhGrad.Text & " " & f.ctrl_10_Stoppuhr.Text
    End Function

    ''' <summary>Where the code puts its files: the program's folder joined with "\".</summary>
    Private Shared Function ProgramFile(name As String) As String
        ' TrimEnd stops a startup path that already ends in "\" from gaining a second separator.
        Return Application.StartupPath.TrimEnd("\"c) & "\" & name
    End Function

    <Fact>
    Public Sub StartComputesResultsFromDesignerValues()
        Using f = NewForm()
            ' With the designer inputs, the stopwatch starts equal to the torpedo time, 49.
            Assert.Equal("49 150 8.5 49", Results(f))
            Assert.Equal(Color.Gold, f.Label1.ForeColor)
            Assert.Equal(New Size(210, 279), f.BackgroundImage.Size)
            Assert.Equal("SHOTools113", f.Text)
            Assert.Equal("Bildschirmfoto", f.ctrl_41_Foto.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OwnBackgroundReplacesBuiltInOneAtStart()
        ' The image has to exist before the form is built, because it is read at start. The
        ' Finally block deletes it so that other tests get the built-in 210×279 background.
        Dim path = ProgramFile("SHOToolsBackground.jpg")
        Using image As New Bitmap(12, 8)
            image.Save(path, Imaging.ImageFormat.Jpeg)
        End Using
        Try
            Using f = NewForm()
                Assert.Equal(New Size(12, 8), f.BackgroundImage.Size)
                Assert.Equal(ImageLayout.Stretch, f.BackgroundImageLayout)
            End Using
        Finally
            IO.File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub EachInputRecomputesTheFiringSolution()
        Using f = NewForm()
            ' Setting Value raises ValueChanged, so each input updates the results without a
            ' button. For example, doubling the range to 2000 doubles both the time (97 to 194)
            ' and the lead (300 to 600) and leaves the angle at 16.7.
            f.ctrl_01_TorpKtn.Value = 20
            Assert.Equal("97 300 16.7 97", Results(f))
            f.ctrl_02_TorpStr.Value = 2000
            Assert.Equal("194 600 16.7 194", Results(f))
            f.ctrl_05_SchiffKtn.Value = 12
            Assert.Equal("194 1200 31.0 194", Results(f))
            f.ctrl_07_TorpSchiffWinkel.Value = 60
            Assert.Equal("194 1200 36.6 194", Results(f))
        End Using
    End Sub

    <Fact>
    Public Sub ShipSpeedIsMeasuredOver300Metres()
        Using f = NewForm()
            ' The first click arms the measurement and the button turns red. It stays red while
            ' the speed over 300 m would exceed the field's maximum.
            MouseUp(f.ctrl_04_GeschwBerechnen, MouseButtons.Left)
            Assert.Equal(Color.Red, f.ctrl_04_GeschwBerechnen.BackColor)
            ' 5 s would be 116.6 kn, above the field's maximum; 6 s gives 97.2 kn.
            Tick(f.ctrl_51_Stoppuhr1000, 5)
            Assert.Equal(Color.Red, f.ctrl_04_GeschwBerechnen.BackColor)
            Tick(f.ctrl_51_Stoppuhr1000)
            Assert.Equal(Color.Green, f.ctrl_04_GeschwBerechnen.BackColor)
            ' With 44 more ticks, 50 s have passed in total. 300 m in 50 s is 6 m/s, which is
            ' 11.66 kn, and that is shown rounded as 11.7. The second click writes this speed,
            ' turns the button grey and recomputes the results.
            Tick(f.ctrl_51_Stoppuhr1000, 44)
            MouseUp(f.ctrl_04_GeschwBerechnen, MouseButtons.Left)
            Assert.Equal(11.7D, Math.Round(f.ctrl_05_SchiffKtn.Value, 1))
            Assert.Equal(Color.DarkGray, f.ctrl_04_GeschwBerechnen.BackColor)
            Assert.Equal("49 292 16.3 49", Results(f))
        End Using
    End Sub

    <Fact>
    Public Sub ShipSpeedOutOfRangeShowsMessageInCurrentLanguageAndKeepsSpeed()
        Using f = NewForm()
            MouseUp(f.ctrl_04_GeschwBerechnen, MouseButtons.Left)
            ' Stopping right after arming, with no ticks, gives a speed that is out of range. A
            ' message appears and the designer speed of 6 stays in place.
            Dim text = MessageOf(Sub() MouseUp(f.ctrl_04_GeschwBerechnen, MouseButtons.Left))
            Assert.Contains("Errechnete Geschwindigkeit ist", text)
            Assert.Equal(6D, f.ctrl_05_SchiffKtn.Value)
            ' After switching to English, the same sequence must produce the English message.
            f.ctrl_32_EN.PerformClick()
            MouseUp(f.ctrl_04_GeschwBerechnen, MouseButtons.Left)
            text = MessageOf(Sub() MouseUp(f.ctrl_04_GeschwBerechnen, MouseButtons.Left))
            Assert.Contains("Calculated Speed is", text)
            Assert.Equal(6D, f.ctrl_05_SchiffKtn.Value)
        End Using
    End Sub

    <Fact>
    Public Sub TorpedoStopwatchCountsDownToDetonation()
        Using f = NewForm()
            f.ctrl_02_TorpStr.Value = 100
            MouseUp(f.ctrl_09_TorpLOS, MouseButtons.Left)
            Assert.Equal("Torpedo LOS", f.ctrl_09_TorpLOS.Text)
            Tick(f.ctrl_51_Stoppuhr1000)
            Assert.Equal("5", f.ctrl_10_Stoppuhr.Text)

            f.ctrl_02_TorpStr.Value = 1000
            ' Once running, the stopwatch counts down from the time taken at launch, 49. After one
            ' tick it shows 48, and it keeps that value even when the range later changes the time
            ' field to 97.
            MouseUp(f.ctrl_09_TorpLOS, MouseButtons.Left)
            Assert.Equal("Torpedo läuft", f.ctrl_09_TorpLOS.Text)
            Assert.Equal(Color.Green, f.ctrl_09_TorpLOS.BackColor)
            Tick(f.ctrl_51_Stoppuhr1000)
            f.ctrl_02_TorpStr.Value = 2000
            Assert.Equal("97 300 8.5 48", Results(f))
            ' After 42 more ticks the stopwatch reads 6 and the button is still green. The next
            ' tick reaches 5, which turns it into the red warning.
            Tick(f.ctrl_51_Stoppuhr1000, 42)
            Assert.Equal("6", f.ctrl_10_Stoppuhr.Text)
            Assert.Equal(Color.Green, f.ctrl_09_TorpLOS.BackColor)
            Tick(f.ctrl_51_Stoppuhr1000)
            Assert.Equal("ACHTUNG", f.ctrl_09_TorpLOS.Text)
            Assert.Equal(Color.Red, f.ctrl_09_TorpLOS.BackColor)
            Tick(f.ctrl_52_Stoppuhr0100)
            Assert.Equal(Color.Red, f.ctrl_09_TorpLOS.BackColor)
            ' Five ticks take the stopwatch from 5 to 0, and the sixth keeps it at 0 instead of
            ' going negative. At that point the button shows DETONATION and the fast timer blinks
            ' it between grey and red.
            Tick(f.ctrl_51_Stoppuhr1000, 6)
            Assert.Equal("0", f.ctrl_10_Stoppuhr.Text)
            Assert.Equal("DETONATION", f.ctrl_09_TorpLOS.Text)
            Tick(f.ctrl_52_Stoppuhr0100)
            Assert.Equal(Color.DarkGray, f.ctrl_09_TorpLOS.BackColor)
            Tick(f.ctrl_52_Stoppuhr0100)
            Assert.Equal(Color.Red, f.ctrl_09_TorpLOS.BackColor)

            ' A click after detonation resets the button and loads the current torpedo time, 97,
            ' into the stopwatch.
            MouseUp(f.ctrl_09_TorpLOS, MouseButtons.Left)
            Assert.Equal("Torpedo LOS", f.ctrl_09_TorpLOS.Text)
            Assert.Equal(Color.DarkGray, f.ctrl_09_TorpLOS.BackColor)
            Assert.Equal("97", f.ctrl_10_Stoppuhr.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OnTopFollowsCheckBox()
        Using f = NewForm()
            ' CheckedChanged has to drive TopMost in both directions.
            f.ctrl_21_Vordergrund.Checked = True
            Assert.True(f.TopMost)
            f.ctrl_21_Vordergrund.Checked = False
            Assert.False(f.TopMost)
        End Using
    End Sub

    <Fact>
    Public Sub LanguageSwitchesLabelsButtonsAndStopwatchTexts()
        Using f = NewForm()
            ' PerformClick raises Click, so the English handler must be joined to the button.
            f.ctrl_32_EN.PerformClick()
            Assert.Equal("Torpedo-Speed Scope/Prediction-Angle On Top Screenshot Torpedo GO",
                         String.Join(" ", f.Label1.Text, f.Label7.Text, f.ctrl_21_Vordergrund.Text, f.ctrl_41_Foto.Text, f.ctrl_09_TorpLOS.Text))
            MouseUp(f.ctrl_09_TorpLOS, MouseButtons.Left)
            Assert.Equal("Torpedo running", f.ctrl_09_TorpLOS.Text)
            ' 44 ticks from 49 reach 5, so the warning text appears in English too. The next click
            ' stops the countdown and restores the start text.
            Tick(f.ctrl_51_Stoppuhr1000, 44)
            Assert.Equal("WARNING", f.ctrl_09_TorpLOS.Text)
            MouseUp(f.ctrl_09_TorpLOS, MouseButtons.Left)
            Assert.Equal("Torpedo GO", f.ctrl_09_TorpLOS.Text)
            f.ctrl_31_DE.PerformClick()
            Assert.Equal("Torpedo-Knoten Periskop/Vorhalte-Winkel Vordergrund Bildschirmfoto Torpedo LOS",
                         String.Join(" ", f.Label1.Text, f.Label7.Text, f.ctrl_21_Vordergrund.Text, f.ctrl_41_Foto.Text, f.ctrl_09_TorpLOS.Text))
        End Using
    End Sub

    <Fact>
    Public Sub RightClickOnFormCyclesTextColour()
        Using f = NewForm()
            ' A left click must leave the colour unchanged. Each right click moves to the next
            ' colour, and the fourth returns to Gold. Buttons and labels change together.
            MouseUp(f, MouseButtons.Left)
            Assert.Equal(Color.Gold, f.Label1.ForeColor)
            For Each colour In {Color.Black, Color.White, Color.Gray, Color.Gold}
                MouseUp(f, MouseButtons.Right)
                Assert.Equal(colour, f.Label1.ForeColor)
                Assert.Equal(colour, f.ctrl_32_EN.ForeColor)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ScreenshotTakesFirstFreeNameNowOrAfterFiveTicks()
        ' An empty Screenshot_001.bmp occupies the first name, so the immediate left-click shot
        ' must take 002.
        Dim shots = {ProgramFile("Screenshot_001.bmp"), ProgramFile("Screenshot_002.bmp"), ProgramFile("Screenshot_003.bmp")}
        IO.File.WriteAllText(shots(0), "")
        Try
            Using f = NewForm()
                MouseUp(f.ctrl_41_Foto, MouseButtons.Left)
                Assert.True(IO.File.Exists(shots(1)))
                MouseUp(f.ctrl_41_Foto, MouseButtons.Right)
                ' The right click arms a delay of five ticks. Three ticks, a second click and one
                ' more tick make four, so 003 must not exist yet. The fifth tick writes it at the
                ' size of the primary screen.
                Tick(f.ctrl_51_Stoppuhr1000, 3)
                ' A second right click while armed must not restart the delay.
                MouseUp(f.ctrl_41_Foto, MouseButtons.Right)
                Tick(f.ctrl_51_Stoppuhr1000)
                Assert.False(IO.File.Exists(shots(2)))
                Tick(f.ctrl_51_Stoppuhr1000)
                Assert.True(IO.File.Exists(shots(2)))
                Using shot = Image.FromFile(shots(2))
                    Assert.Equal(Screen.PrimaryScreen.Bounds.Size, shot.Size)
                End Using
            End Using
        Finally
            For Each shot In shots
                ' File.Delete does not throw for a file that was never created, so every name is
                ' removed whatever the outcome.
                IO.File.Delete(shot)
            Next
        End Try
    End Sub

End Class
