''' <summary>
''' Torpedo firing aid: from torpedo speed in knots, run distance in metres, ship speed and the
''' torpedo/ship angle, it derives run time, lead distance and lead angle, and counts the run time
''' down to impact. Input changes, form load and the end of a countdown all go through
''' xxAktualisieren, which also refills the countdown display while idle. A periodic timer drives
''' three independent jobs through shared string state fields: timing a 300 m passage to measure
''' ship speed, stepping the countdown through running, warning and detonation, and taking a delayed
''' screenshot. A second timer flashes the fire button after detonation, and xxSpracheStatus picks
''' German or English captions wherever text changes.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Colour cycle position 1 to 4; it starts at 0 so the first call from load advances it to 1
    ''' (gold).
    ''' </summary>
    Private xxSchriftfarbeStatus As Double = 0
    ''' <summary>
    ''' Countdown state, one of "Stopp", "Läuft", "Achtung" or "Detonation"; the timer handlers and
    ''' the fire button switch on it.
    ''' </summary>
    Private xxTorpedoLosStoppuhrStatus As String = "Stopp"
    ''' <summary>
    ''' Either "DE" or "EN"; handlers that rewrite captions pick their text from it, and any other
    ''' value leaves captions unchanged.
    ''' </summary>
    Private xxSpracheStatus As String = "DE"
    ''' <summary>
    ''' "An" while a speed measurement is being timed, "Aus" otherwise.
    ''' </summary>
    Private xxGeschwBerechnenStatus As String = "Aus"
    ''' <summary>
    ''' Whole timer ticks counted since the speed measurement was started; it is the divisor for the
    ''' speed.
    ''' </summary>
    Private xxGeschwBerechnenZähler As Double = 0
    ''' <summary>
    ''' "Ja" while a delayed screenshot is armed, "Nein" otherwise.
    ''' </summary>
    Private xxBildschirmfotoVerzögert As String = "Nein"
    ''' <summary>
    ''' Ticks counted since the delayed screenshot was armed; the capture happens when it reaches 5.
    ''' </summary>
    Private xxBildschirmfotoZähler As Double = 0

    ''' <summary>
    ''' The background image is optional and is only loaded if the file exists next to the
    ''' executable. The trailing backslash is added only when missing, so the file name is never
    ''' joined without a separator.
    ''' </summary>
    Private Sub xxStart(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Funktion zum laden des Hintergrund-Bildes
        Dim Pfad As String
        Pfad = Application.StartupPath
        If Not Pfad.Substring(Pfad.Length - 1) = "\" Then
            Pfad = Pfad & "\"
        End If
        Pfad = Pfad & "SHOToolsBackground.jpg"
        If System.IO.File.Exists(Pfad) = True Then
            Me.BackgroundImage = System.Drawing.Image.FromFile(Pfad)
            Me.BackgroundImageLayout = ImageLayout.Stretch
        End If
        ' Computes the outputs and fills the countdown from the designer's default inputs before
        ' any user edit.
        xxAktualisieren()
        xxSchriftfarbe2()
    End Sub

    ''' <summary>
    ''' Right-clicking the form background steps the label colours; other buttons do nothing.
    ''' </summary>
    Private Sub xxSchriftfarbe(sender As Object, e As MouseEventArgs) Handles Me.MouseUp

        ' Funktion für das aufrufen der Schriftbild-Funktion
        If e.Button = MouseButtons.Right Then
            xxSchriftfarbe2()
        End If
    End Sub
    Private Sub xxSchriftfarbe2()
        ' Funktion zum ändern der Schriftfarbe.
        ' Gold, Schwarz, Weis, Grau
        xxSchriftfarbeStatus = xxSchriftfarbeStatus + 1
        ' Wraps 4 back to 1, so repeated calls cycle gold, black, white, gray, gold.
        If xxSchriftfarbeStatus > 4 Then
            xxSchriftfarbeStatus = 1
        End If
        Select Case xxSchriftfarbeStatus
            Case 1
                Label1.ForeColor = Color.Gold
                Label2.ForeColor = Color.Gold
                Label3.ForeColor = Color.Gold
                Label4.ForeColor = Color.Gold
                Label5.ForeColor = Color.Gold
                Label6.ForeColor = Color.Gold
                Label7.ForeColor = Color.Gold
                ctrl_21_Vordergrund.ForeColor = Color.Gold
                ctrl_31_DE.ForeColor = Color.Gold
                ctrl_32_EN.ForeColor = Color.Gold
            Case 2
                Label1.ForeColor = Color.Black
                Label2.ForeColor = Color.Black
                Label3.ForeColor = Color.Black
                Label4.ForeColor = Color.Black
                Label5.ForeColor = Color.Black
                Label6.ForeColor = Color.Black
                Label7.ForeColor = Color.Black
                ctrl_21_Vordergrund.ForeColor = Color.Black
                ctrl_31_DE.ForeColor = Color.Black
                ctrl_32_EN.ForeColor = Color.Black
            Case 3
                Label1.ForeColor = Color.White
                Label2.ForeColor = Color.White
                Label3.ForeColor = Color.White
                Label4.ForeColor = Color.White
                Label5.ForeColor = Color.White
                Label6.ForeColor = Color.White
                Label7.ForeColor = Color.White
                ctrl_21_Vordergrund.ForeColor = Color.White
                ctrl_31_DE.ForeColor = Color.White
                ctrl_32_EN.ForeColor = Color.White
            Case 4
                Label1.ForeColor = Color.Gray
                Label2.ForeColor = Color.Gray
                Label3.ForeColor = Color.Gray
                Label4.ForeColor = Color.Gray
                Label5.ForeColor = Color.Gray
                Label6.ForeColor = Color.Gray
                Label7.ForeColor = Color.Gray
                ctrl_21_Vordergrund.ForeColor = Color.Gray
                ctrl_31_DE.ForeColor = Color.Gray
                ctrl_32_EN.ForeColor = Color.Gray
        End Select
    End Sub

    Private Sub xxNumericUpDownValueChanged(sender As Object, e As EventArgs) Handles _
                ctrl_01_TorpKtn.ValueChanged, _
                ctrl_02_TorpStr.ValueChanged, _
                ctrl_05_SchiffKtn.ValueChanged, _
                ctrl_07_TorpSchiffWinkel.ValueChanged
        ' Funktion um zu überprüfen ob die Werte ausgefüllt sind.
        xxAktualisieren()

    End Sub
    ''' <summary>
    ''' Recomputing on every key release lets results follow digits as they are typed, not only
    ''' committed value changes.
    ''' </summary>
    Private Sub xxNumericUpDownKeyUp(sender As Object, e As KeyEventArgs) Handles _
                ctrl_01_TorpKtn.KeyUp, _
                ctrl_02_TorpStr.KeyUp, _
                ctrl_05_SchiffKtn.KeyUp, _
                ctrl_07_TorpSchiffWinkel.KeyUp
        ' Funktion um zu überprüfen ob die Werte ausgefüllt sind.
        xxAktualisieren()

    End Sub
    ''' <summary>
    ''' Skips all output while torpedo speed, torpedo distance or ship speed is zero, which keeps
    ''' both divisions below from dividing by zero; the angle may be zero.
    ''' </summary>
    Private Sub xxAktualisieren()
        ' Alle Werte auf neuesten Stand bringen.
        If ctrl_01_TorpKtn.Value = 0 Or ctrl_02_TorpStr.Value = 0 Or ctrl_05_SchiffKtn.Value = 0 Then
        Else
            ' Knots are turned into metres per second by the factor 0.514444. Example: 2000 m at
            ' 40 kn gives 2000 / 20.578 = 97.2, shown as 97 seconds.
            ctrl_03_TorpZeit.Text = Math.Round(ctrl_02_TorpStr.Value / (ctrl_01_TorpKtn.Value * 0.514444))
            ' The ship covers the torpedo distance scaled by ship speed over torpedo speed.
            ' Example: 2000 m, torpedo 40 kn, ship 10 kn gives 2000 / 4 = 500 m.
            ctrl_06_VorhStr.Text = Math.Round(ctrl_02_TorpStr.Value / (ctrl_01_TorpKtn.Value / ctrl_05_SchiffKtn.Value))
            ' The countdown is only refilled while stopped, so editing inputs during a run,
            ' warning or detonation leaves the running count alone.
            If xxTorpedoLosStoppuhrStatus = "Stopp" Then
                ctrl_10_Stoppuhr.Text = ctrl_03_TorpZeit.Text
            End If

            ' Formring für Abweichung
            Dim xxAbweichung As Double = Math.Sqrt(Math.Pow(ctrl_02_TorpStr.Value, 2) + Math.Pow(ctrl_06_VorhStr.Text, 2) - 2 * ctrl_02_TorpStr.Value * ctrl_06_VorhStr.Text * Math.Cos(ctrl_07_TorpSchiffWinkel.Value * Math.PI / 180))
            'Vorhalte Grad berechnen
            Dim xxVorhGrad As Double = Math.Acos((Math.Pow(ctrl_02_TorpStr.Value, 2) + Math.Pow(xxAbweichung, 2) - Math.Pow(ctrl_06_VorhStr.Text, 2)) / (2 * ctrl_02_TorpStr.Value * xxAbweichung)) * 180 / Math.PI
            ' The angle comes from two law-of-cosines steps above, using the rounded lead distance
            ' text as a number. Example: 2000 m, 500 m and a 90° angle give a third side of
            ' sqrt(4,250,000) = 2061.6 m; then acos(8,000,000 / 8,246,211) = acos(0.9701) =
            ' 14.04°, shown as "14.0".
            ctrl_08_VorhGrad.Text = Math.Round(xxVorhGrad, 1).ToString("#0.0")
        End If
    End Sub

    ''' <summary>
    ''' A first click starts timing and turns the button red; a second click stops it and turns the
    ''' counted seconds into a ship speed. A right click on either the first or an accepted second
    ''' click also takes a screenshot.
    ''' </summary>
    Private Sub xxGeschwBerechnen(sender As Object, e As MouseEventArgs) Handles ctrl_04_GeschwBerechnen.MouseUp
        ' Funktion zum berechnen
        Dim xxKnoten As Double
        Dim xxStrecke As Double
        Select Case xxGeschwBerechnenStatus
            Case "Aus"
                ctrl_04_GeschwBerechnen.BackColor = Color.Red
                xxGeschwBerechnenStatus = "An"
                ' Resetting here makes every measurement start from zero ticks.
                xxGeschwBerechnenZähler = 0
                If e.Button = MouseButtons.Right Then
                    xxBildschirmfoto2()
                End If
            Case "An"
                ctrl_04_GeschwBerechnen.BackColor = Color.DarkGray
                xxGeschwBerechnenStatus = "Aus"
                xxStrecke = 300 ' Distanz für die Anzeige der Geschwindigkeit
                ' The ship is assumed to cover 300 m during the counted seconds. Example: 30 ticks
                ' gives 300 / 30 = 10 m/s, which is 19.4 knots. If no tick passed, the Double
                ' division gives infinity, which fails the range check below.
                xxKnoten = xxStrecke / xxGeschwBerechnenZähler / 0.514444
                If xxKnoten >= ctrl_05_SchiffKtn.Minimum And xxKnoten <= ctrl_05_SchiffKtn.Maximum Then
                    ' Writing the value raises ValueChanged, which recomputes all outputs with the
                    ' measured speed.
                    ctrl_05_SchiffKtn.Value = xxKnoten
                    If e.Button = MouseButtons.Right Then
                        xxBildschirmfoto2()
                    End If

                Else
                    ' An out-of-range result is only reported and the ship speed input is left
                    ' unchanged.
                    Select Case xxSpracheStatus
                        Case "DE"
                            MessageBox.Show( _
                                "Errechnete Geschwindigkeit ist " & Math.Round(xxKnoten, 1).ToString("#0.0") & " Knoten" & vbNewLine & vbNewLine & _
                                "Erlaubtes Minimum: " & ctrl_05_SchiffKtn.Minimum.ToString("#0.0") & " und Maximum: " & ctrl_05_SchiffKtn.Maximum.ToString("#0.0") & vbNewLine & vbNewLine & _
                                "Strecke für die Berechnung: " & xxStrecke & " Meter" _
                                )
                        Case "EN"
                            MessageBox.Show( _
                                "Calculated Speed is " & Math.Round(xxKnoten, 1).ToString("#0.0") & " knots" & vbNewLine & vbNewLine & _
                                "Allowed minimum: " & ctrl_05_SchiffKtn.Minimum.ToString("#0.0") & " and maximum: " & ctrl_05_SchiffKtn.Maximum.ToString("#0.0") & vbNewLine & vbNewLine & _
                                "Distance for calculation: " & xxStrecke & " meters" _
                                )
                    End Select

                End If
        End Select
    End Sub

    ''' <summary>
    ''' While stopped, a click starts the countdown; in any other state a click resets it to
    ''' stopped.
    ''' </summary>
    Private Sub xxTorpedoLos(sender As Object, e As MouseEventArgs) Handles ctrl_09_TorpLOS.MouseUp
        Select Case xxTorpedoLosStoppuhrStatus
            Case "Stopp"
                ' A run time under 6 seconds is not started; the warning state begins below 6, so
                ' a countdown always starts in the running state.
                If Convert.ToInt16(ctrl_10_Stoppuhr.Text) < 6 Then
                    Return
                End If
                xxTorpedoLosStoppuhrStatus = "Läuft"
                Select Case xxSpracheStatus
                    Case "DE"
                        ctrl_09_TorpLOS.Text = "Torpedo läuft" ' text ändern
                    Case "EN"
                        ctrl_09_TorpLOS.Text = "Torpedo running" ' text ändern
                End Select
                ctrl_09_TorpLOS.BackColor = Color.Green
                If e.Button = MouseButtons.Right Then
                    xxBildschirmfoto2()
                End If
            Case Else
                xxTorpedoLosStoppuhrStatus = "Stopp"
                Select Case xxSpracheStatus
                    Case "DE"
                        ctrl_09_TorpLOS.Text = "Torpedo LOS" ' text ändern
                    Case "EN"
                        ctrl_09_TorpLOS.Text = "Torpedo GO" ' text ändern
                End Select
                ' Recomputing refills the countdown with the full run time now that the state is
                ' back to stopped.
                xxAktualisieren()
                ' Set after the state change, so the flashing timer no longer toggles it and it
                ' stays dark gray.
                ctrl_09_TorpLOS.BackColor = Color.DarkGray
        End Select
    End Sub

    Private Sub xxVordergrund(sender As Object, e As EventArgs) Handles ctrl_21_Vordergrund.CheckedChanged
        ' Funktion zum ändern vom Vordergrund.
        Select Case ctrl_21_Vordergrund.Checked
            Case False
                Me.TopMost = False
            Case True
                Me.TopMost = True
        End Select

    End Sub


    ''' <summary>
    ''' The right button arms a screenshot that the per-tick handler takes five ticks later; arming
    ''' again while already armed does not restart the count. The left button captures immediately.
    ''' </summary>
    Private Sub xxBildschirmfoto(sender As Object, e As MouseEventArgs) Handles ctrl_41_Foto.MouseUp
        ' Funktion für das Bildzschirmfoto
        If e.Button = MouseButtons.Right And xxBildschirmfotoVerzögert = "Nein" Then
            xxBildschirmfotoVerzögert = "Ja"
            xxBildschirmfotoZähler = 0
        End If
        If e.Button = MouseButtons.Left Then
            xxBildschirmfoto2()
        End If

    End Sub
    Private Sub xxBildschirmfoto2()
        ' Only the primary screen is captured, at its full size, from its top-left corner.
        Dim xxBildschirmfoto As New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        Dim xxGrafikobjekt As Graphics = Graphics.FromImage(xxBildschirmfoto)
        xxGrafikobjekt.CopyFromScreen(0, 0, 0, 0, xxBildschirmfoto.Size)
        ' The Graphics object is released before saving; the bitmap itself is disposed only after
        ' the save loop.
        xxGrafikobjekt.Dispose()
        Dim xxVerzeichnis As String
        Dim xxDateiname As String
        xxVerzeichnis = Application.StartupPath
        If Not xxVerzeichnis.Substring(xxVerzeichnis.Length - 1) = "\" Then
            xxVerzeichnis = xxVerzeichnis & "\"
        End If
        xxVerzeichnis = xxVerzeichnis & "Screenshot_"
        ' Uses the first free name from Screenshot_001.bmp to Screenshot_999.bmp; if all 999
        ' exist, the image is discarded without saving.
        For xxZähler As Int16 = 1 To 999
            xxDateiname = "0000" & xxZähler.ToString
            ' Keeps the last three digits of the zero-padded number: 7 becomes "00007" and then
            ' "007", and 123 becomes "0000123" and then "123".
            xxDateiname = xxDateiname.Substring(xxDateiname.Length - 3)
            If Not System.IO.File.Exists(xxVerzeichnis & xxDateiname & ".bmp") Then
                xxBildschirmfoto.Save(xxVerzeichnis & xxDateiname & ".bmp", System.Drawing.Imaging.ImageFormat.Bmp)
                Exit For
            End If
        Next
        xxBildschirmfoto.Dispose()
    End Sub

    ''' <summary>
    ''' Stores the language so that later caption changes by the fire button and the timer also use
    ''' German.
    ''' </summary>
    Private Sub xxSpracheDE(sender As Object, e As EventArgs) Handles ctrl_31_DE.Click
        ' Funktion zum ändern der Sprachen
        xxSpracheStatus = "DE"
        Label1.Text = "Torpedo-Knoten"
        Label2.Text = "Torpedo-Strecke"
        Label3.Text = "Torpedo-Zeit"
        Label4.Text = "Schiff-Knoten"
        Label5.Text = "Vorhalte-Strecke"
        Label6.Text = "Torpedo/Schiff-Winkel"
        Label7.Text = "Periskop/Vorhalte-Winkel"
        ctrl_09_TorpLOS.Text = "Torpedo LOS"
        ctrl_21_Vordergrund.Text = "Vordergrund"
        ctrl_41_Foto.Text = "Bildschirmfoto"
    End Sub
    Private Sub xxSpracheEN(sender As Object, e As EventArgs) Handles ctrl_32_EN.Click
        ' Funktion zum ändern der Sprachen
        xxSpracheStatus = "EN"
        Label1.Text = "Torpedo-Speed"
        Label2.Text = "Torpedo-Distance"
        Label3.Text = "Torpedo-Time"
        Label4.Text = "Ship-Speed"
        Label5.Text = "Prediction-Distance"
        Label6.Text = "Torpedo/Ship-Angle"
        Label7.Text = "Scope/Prediction-Angle"
        ctrl_09_TorpLOS.Text = "Torpedo GO"
        ctrl_21_Vordergrund.Text = "On Top"
        ctrl_41_Foto.Text = "Screenshot"
    End Sub


    ''' <summary>
    ''' Speed timing, the countdown and the delayed screenshot each advance by one step per tick,
    ''' independently of each other.
    ''' </summary>
    Private Sub xxStoppuhr1000(sender As Object, e As EventArgs) Handles ctrl_51_Stoppuhr1000.Tick
        ' Funktion zum einstellen der Verzögerung zwischen den Takten
        ' 1000/1000 = 1 Sekunde
        Dim xxKnoten As Double
        Dim xxStrecke As Double
        If xxGeschwBerechnenStatus = "An" Then
            ' The button turns green as soon as 300 m over the counted ticks falls inside the
            ' ship-speed input's range. Early ticks give large speeds, so it stays red until
            ' enough time has passed.
            xxGeschwBerechnenZähler = xxGeschwBerechnenZähler + 1
            xxStrecke = 300 ' Distanz für die Anzeige der Geschwindigkeit
            xxKnoten = xxStrecke / xxGeschwBerechnenZähler / 0.514444
            If xxKnoten >= ctrl_05_SchiffKtn.Minimum And xxKnoten <= ctrl_05_SchiffKtn.Maximum Then
                ctrl_04_GeschwBerechnen.BackColor = System.Drawing.Color.Green

            Else
                ctrl_04_GeschwBerechnen.BackColor = System.Drawing.Color.Red

            End If
        End If
        Select Case xxTorpedoLosStoppuhrStatus
            Case "Läuft"
                ' A count already at "0" is not decremented, and this Return also leaves the whole
                ' handler for this tick.
                If ctrl_10_Stoppuhr.Text = "0" Then
                    Return
                End If
                ctrl_10_Stoppuhr.Text = Convert.ToInt16(ctrl_10_Stoppuhr.Text) - 1
                ' Dropping below 6 switches to the warning state with a red button. Example: from
                ' 6 the first tick shows 5 and warns.
                If Convert.ToInt16(ctrl_10_Stoppuhr.Text) < 6 Then
                    xxTorpedoLosStoppuhrStatus = "Achtung"
                    Select Case xxSpracheStatus
                        Case "DE"
                            ctrl_09_TorpLOS.Text = "ACHTUNG" ' text ändern
                        Case "EN"
                            ctrl_09_TorpLOS.Text = "WARNING" ' text ändern
                    End Select
                    ctrl_09_TorpLOS.BackColor = Color.Red
                End If
            Case "Achtung"
                If ctrl_10_Stoppuhr.Text = "0" Then
                    Return
                End If
                ctrl_10_Stoppuhr.Text = Convert.ToInt16(ctrl_10_Stoppuhr.Text) - 1
                ' Reaching zero sets the detonation state, which the second timer's handler uses
                ' to flash the button.
                If ctrl_10_Stoppuhr.Text = "0" Then
                    xxTorpedoLosStoppuhrStatus = "Detonation"
                    ctrl_09_TorpLOS.Text = "DETONATION" ' text ändern
                End If
            ' The stopped and detonation states do not count.
            Case Else

        End Select
        If xxBildschirmfotoVerzögert = "Ja" Then
            xxBildschirmfotoZähler = xxBildschirmfotoZähler + 1
            ' The capture runs on the fifth tick after arming, and disarming first allows a new
            ' delay to be armed.
            If xxBildschirmfotoZähler = 5 Then
                xxBildschirmfotoVerzögert = "Nein"
                xxBildschirmfoto2()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Flashes the fire button only after detonation with the count at zero, alternating red and
    ''' dark gray each tick; any other colour is forced to red first.
    ''' </summary>
    Private Sub xxStoppuhr0100(sender As Object, e As EventArgs) Handles ctrl_52_Stoppuhr0100.Tick
        ' Funktion zum einstellen der Verzögerung zwischen den Takten
        If ctrl_10_Stoppuhr.Text = "0" And xxTorpedoLosStoppuhrStatus = "Detonation" Then
            Select Case ctrl_09_TorpLOS.BackColor
                Case System.Drawing.Color.DarkGray
                    ctrl_09_TorpLOS.BackColor = Color.Red
                Case System.Drawing.Color.Red
                    ctrl_09_TorpLOS.BackColor = Color.DarkGray
                Case Else
                    ctrl_09_TorpLOS.BackColor = Color.Red
            End Select

        End If
    End Sub



End Class
