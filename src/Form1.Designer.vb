<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ctrl_01_TorpKtn = New System.Windows.Forms.NumericUpDown()
        Me.ctrl_02_TorpStr = New System.Windows.Forms.NumericUpDown()
        Me.ctrl_03_TorpZeit = New System.Windows.Forms.TextBox()
        Me.ctrl_05_SchiffKtn = New System.Windows.Forms.NumericUpDown()
        Me.ctrl_06_VorhStr = New System.Windows.Forms.TextBox()
        Me.ctrl_09_TorpLOS = New System.Windows.Forms.Button()
        Me.ctrl_10_Stoppuhr = New System.Windows.Forms.TextBox()
        Me.ctrl_51_Stoppuhr1000 = New System.Windows.Forms.Timer(Me.components)
        Me.ctrl_52_Stoppuhr0100 = New System.Windows.Forms.Timer(Me.components)
        Me.ctrl_21_Vordergrund = New System.Windows.Forms.CheckBox()
        Me.ctrl_31_DE = New System.Windows.Forms.Button()
        Me.ctrl_32_EN = New System.Windows.Forms.Button()
        Me.ctrl_08_VorhGrad = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ctrl_07_TorpSchiffWinkel = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ctrl_41_Foto = New System.Windows.Forms.Button()
        Me.ctrl_04_GeschwBerechnen = New System.Windows.Forms.Button()
        CType(Me.ctrl_01_TorpKtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrl_02_TorpStr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrl_05_SchiffKtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrl_07_TorpSchiffWinkel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Gold
        Me.Label1.Location = New System.Drawing.Point(12, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Torpedo-Knoten"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Gold
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Torpedo-Strecke"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Gold
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Torpedo-Zeit"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Gold
        Me.Label4.Location = New System.Drawing.Point(12, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Schiff-Knoten"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Gold
        Me.Label5.Location = New System.Drawing.Point(12, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Vorhalte-Strecke"
        'ctrl_01_TorpKtn
        Me.ctrl_01_TorpKtn.BackColor = System.Drawing.Color.DarkGray
        Me.ctrl_01_TorpKtn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctrl_01_TorpKtn.Location = New System.Drawing.Point(131, 12)
        Me.ctrl_01_TorpKtn.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ctrl_01_TorpKtn.Name = "ctrl_01_TorpKtn"
        Me.ctrl_01_TorpKtn.Size = New System.Drawing.Size(65, 20)
        Me.ctrl_01_TorpKtn.TabIndex = 0
        Me.ctrl_01_TorpKtn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctrl_01_TorpKtn.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        Me.ctrl_01_TorpKtn.Value = New Decimal(New Integer() {40, 0, 0, 0})
        'ctrl_02_TorpStr
        Me.ctrl_02_TorpStr.BackColor = System.Drawing.Color.DarkGray
        Me.ctrl_02_TorpStr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctrl_02_TorpStr.Location = New System.Drawing.Point(131, 38)
        Me.ctrl_02_TorpStr.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.ctrl_02_TorpStr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ctrl_02_TorpStr.Name = "ctrl_02_TorpStr"
        Me.ctrl_02_TorpStr.Size = New System.Drawing.Size(65, 20)
        Me.ctrl_02_TorpStr.TabIndex = 1
        Me.ctrl_02_TorpStr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctrl_02_TorpStr.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        Me.ctrl_02_TorpStr.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        'ctrl_03_TorpZeit
        Me.ctrl_03_TorpZeit.BackColor = System.Drawing.Color.DarkGray
        Me.ctrl_03_TorpZeit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctrl_03_TorpZeit.Location = New System.Drawing.Point(147, 64)
        Me.ctrl_03_TorpZeit.Name = "ctrl_03_TorpZeit"
        Me.ctrl_03_TorpZeit.ReadOnly = True
        Me.ctrl_03_TorpZeit.Size = New System.Drawing.Size(49, 20)
        Me.ctrl_03_TorpZeit.TabIndex = 2
        Me.ctrl_03_TorpZeit.Text = "0"
        Me.ctrl_03_TorpZeit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'ctrl_05_SchiffKtn
        Me.ctrl_05_SchiffKtn.BackColor = System.Drawing.Color.DarkGray
        Me.ctrl_05_SchiffKtn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctrl_05_SchiffKtn.DecimalPlaces = 1
        Me.ctrl_05_SchiffKtn.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ctrl_05_SchiffKtn.Location = New System.Drawing.Point(131, 90)
        Me.ctrl_05_SchiffKtn.Maximum = New Decimal(New Integer() {999, 0, 0, 65536})
        Me.ctrl_05_SchiffKtn.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ctrl_05_SchiffKtn.Name = "ctrl_05_SchiffKtn"
        Me.ctrl_05_SchiffKtn.Size = New System.Drawing.Size(65, 20)
        Me.ctrl_05_SchiffKtn.TabIndex = 3
        Me.ctrl_05_SchiffKtn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctrl_05_SchiffKtn.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        Me.ctrl_05_SchiffKtn.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'ctrl_06_VorhStr
        Me.ctrl_06_VorhStr.BackColor = System.Drawing.Color.DarkGray
        Me.ctrl_06_VorhStr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctrl_06_VorhStr.Location = New System.Drawing.Point(147, 116)
        Me.ctrl_06_VorhStr.Name = "ctrl_06_VorhStr"
        Me.ctrl_06_VorhStr.ReadOnly = True
        Me.ctrl_06_VorhStr.Size = New System.Drawing.Size(49, 20)
        Me.ctrl_06_VorhStr.TabIndex = 4
        Me.ctrl_06_VorhStr.Text = "0"
        Me.ctrl_06_VorhStr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'ctrl_09_TorpLOS
        Me.ctrl_09_TorpLOS.BackColor = System.Drawing.Color.DarkGray
        Me.ctrl_09_TorpLOS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ctrl_09_TorpLOS.Location = New System.Drawing.Point(15, 194)
        Me.ctrl_09_TorpLOS.Name = "ctrl_09_TorpLOS"
        Me.ctrl_09_TorpLOS.Size = New System.Drawing.Size(94, 20)
        Me.ctrl_09_TorpLOS.TabIndex = 7
        Me.ctrl_09_TorpLOS.Text = "Torpedo LOS"
        Me.ctrl_09_TorpLOS.UseVisualStyleBackColor = False
        'ctrl_10_Stoppuhr
        Me.ctrl_10_Stoppuhr.BackColor = System.Drawing.Color.DarkGray
        Me.ctrl_10_Stoppuhr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctrl_10_Stoppuhr.Location = New System.Drawing.Point(147, 194)
        Me.ctrl_10_Stoppuhr.Name = "ctrl_10_Stoppuhr"
        Me.ctrl_10_Stoppuhr.ReadOnly = True
        Me.ctrl_10_Stoppuhr.Size = New System.Drawing.Size(49, 20)
        Me.ctrl_10_Stoppuhr.TabIndex = 8
        Me.ctrl_10_Stoppuhr.Text = "0"
        Me.ctrl_10_Stoppuhr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'ctrl_51_Stoppuhr1000
        Me.ctrl_51_Stoppuhr1000.Enabled = True
        Me.ctrl_51_Stoppuhr1000.Interval = 1000
        'ctrl_52_Stoppuhr0100
        Me.ctrl_52_Stoppuhr0100.Enabled = True
        'ctrl_21_Vordergrund
        Me.ctrl_21_Vordergrund.AutoSize = True
        Me.ctrl_21_Vordergrund.BackColor = System.Drawing.Color.Transparent
        Me.ctrl_21_Vordergrund.ForeColor = System.Drawing.Color.Gold
        Me.ctrl_21_Vordergrund.Location = New System.Drawing.Point(15, 223)
        Me.ctrl_21_Vordergrund.Name = "ctrl_21_Vordergrund"
        Me.ctrl_21_Vordergrund.Size = New System.Drawing.Size(84, 17)
        Me.ctrl_21_Vordergrund.TabIndex = 9
        Me.ctrl_21_Vordergrund.Text = "Vordergrund"
        Me.ctrl_21_Vordergrund.UseVisualStyleBackColor = False
        'ctrl_31_DE
        Me.ctrl_31_DE.BackColor = System.Drawing.Color.Transparent
        Me.ctrl_31_DE.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ctrl_31_DE.ForeColor = System.Drawing.Color.Gold
        Me.ctrl_31_DE.Location = New System.Drawing.Point(106, 220)
        Me.ctrl_31_DE.Name = "ctrl_31_DE"
        Me.ctrl_31_DE.Size = New System.Drawing.Size(42, 20)
        Me.ctrl_31_DE.TabIndex = 10
        Me.ctrl_31_DE.Text = "DE"
        Me.ctrl_31_DE.UseVisualStyleBackColor = False
        'ctrl_32_EN
        Me.ctrl_32_EN.BackColor = System.Drawing.Color.Transparent
        Me.ctrl_32_EN.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ctrl_32_EN.ForeColor = System.Drawing.Color.Gold
        Me.ctrl_32_EN.Location = New System.Drawing.Point(154, 220)
        Me.ctrl_32_EN.Name = "ctrl_32_EN"
        Me.ctrl_32_EN.Size = New System.Drawing.Size(42, 20)
        Me.ctrl_32_EN.TabIndex = 11
        Me.ctrl_32_EN.Text = "EN"
        Me.ctrl_32_EN.UseVisualStyleBackColor = False
        'ctrl_08_VorhGrad
        Me.ctrl_08_VorhGrad.BackColor = System.Drawing.Color.DarkGray
        Me.ctrl_08_VorhGrad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctrl_08_VorhGrad.Location = New System.Drawing.Point(147, 168)
        Me.ctrl_08_VorhGrad.Name = "ctrl_08_VorhGrad"
        Me.ctrl_08_VorhGrad.ReadOnly = True
        Me.ctrl_08_VorhGrad.Size = New System.Drawing.Size(49, 20)
        Me.ctrl_08_VorhGrad.TabIndex = 6
        Me.ctrl_08_VorhGrad.Text = "0"
        Me.ctrl_08_VorhGrad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Gold
        Me.Label7.Location = New System.Drawing.Point(12, 173)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Periskop/Vorhalte-Winkel"
        'ctrl_07_TorpSchiffWinkel
        Me.ctrl_07_TorpSchiffWinkel.BackColor = System.Drawing.Color.DarkGray
        Me.ctrl_07_TorpSchiffWinkel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctrl_07_TorpSchiffWinkel.Location = New System.Drawing.Point(131, 142)
        Me.ctrl_07_TorpSchiffWinkel.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.ctrl_07_TorpSchiffWinkel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ctrl_07_TorpSchiffWinkel.Name = "ctrl_07_TorpSchiffWinkel"
        Me.ctrl_07_TorpSchiffWinkel.Size = New System.Drawing.Size(65, 20)
        Me.ctrl_07_TorpSchiffWinkel.TabIndex = 5
        Me.ctrl_07_TorpSchiffWinkel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctrl_07_TorpSchiffWinkel.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        Me.ctrl_07_TorpSchiffWinkel.Value = New Decimal(New Integer() {90, 0, 0, 0})
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Gold
        Me.Label6.Location = New System.Drawing.Point(12, 147)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Torpedo/Schiff-Winkel"
        'ctrl_41_Foto
        Me.ctrl_41_Foto.BackColor = System.Drawing.Color.DarkGray
        Me.ctrl_41_Foto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ctrl_41_Foto.Location = New System.Drawing.Point(15, 246)
        Me.ctrl_41_Foto.Name = "ctrl_41_Foto"
        Me.ctrl_41_Foto.Size = New System.Drawing.Size(181, 20)
        Me.ctrl_41_Foto.TabIndex = 12
        Me.ctrl_41_Foto.Text = "Bildschirmfoto"
        Me.ctrl_41_Foto.UseVisualStyleBackColor = False
        'ctrl_04_GeschwBerechnen
        Me.ctrl_04_GeschwBerechnen.BackColor = System.Drawing.Color.DarkGray
        Me.ctrl_04_GeschwBerechnen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ctrl_04_GeschwBerechnen.Location = New System.Drawing.Point(106, 90)
        Me.ctrl_04_GeschwBerechnen.Name = "ctrl_04_GeschwBerechnen"
        Me.ctrl_04_GeschwBerechnen.Size = New System.Drawing.Size(19, 20)
        Me.ctrl_04_GeschwBerechnen.TabIndex = 23
        Me.ctrl_04_GeschwBerechnen.Text = "X"
        Me.ctrl_04_GeschwBerechnen.UseVisualStyleBackColor = False
        'Form1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.SHOToolsHintergrund4C
        Me.ClientSize = New System.Drawing.Size(210, 279)
        Me.Controls.Add(Me.ctrl_04_GeschwBerechnen)
        Me.Controls.Add(Me.ctrl_41_Foto)
        Me.Controls.Add(Me.ctrl_07_TorpSchiffWinkel)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ctrl_08_VorhGrad)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ctrl_32_EN)
        Me.Controls.Add(Me.ctrl_31_DE)
        Me.Controls.Add(Me.ctrl_21_Vordergrund)
        Me.Controls.Add(Me.ctrl_10_Stoppuhr)
        Me.Controls.Add(Me.ctrl_09_TorpLOS)
        Me.Controls.Add(Me.ctrl_06_VorhStr)
        Me.Controls.Add(Me.ctrl_05_SchiffKtn)
        Me.Controls.Add(Me.ctrl_03_TorpZeit)
        Me.Controls.Add(Me.ctrl_02_TorpStr)
        Me.Controls.Add(Me.ctrl_01_TorpKtn)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form1"
        Me.Text = "SHOTools113"
        CType(Me.ctrl_01_TorpKtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrl_02_TorpStr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrl_05_SchiffKtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrl_07_TorpSchiffWinkel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ctrl_01_TorpKtn As System.Windows.Forms.NumericUpDown
    Friend WithEvents ctrl_02_TorpStr As System.Windows.Forms.NumericUpDown
    Friend WithEvents ctrl_03_TorpZeit As System.Windows.Forms.TextBox
    Friend WithEvents ctrl_05_SchiffKtn As System.Windows.Forms.NumericUpDown
    Friend WithEvents ctrl_06_VorhStr As System.Windows.Forms.TextBox
    Friend WithEvents ctrl_09_TorpLOS As System.Windows.Forms.Button
    Friend WithEvents ctrl_10_Stoppuhr As System.Windows.Forms.TextBox
    Friend WithEvents ctrl_51_Stoppuhr1000 As System.Windows.Forms.Timer
    Friend WithEvents ctrl_52_Stoppuhr0100 As System.Windows.Forms.Timer
    Friend WithEvents ctrl_21_Vordergrund As System.Windows.Forms.CheckBox
    Friend WithEvents ctrl_31_DE As System.Windows.Forms.Button
    Friend WithEvents ctrl_32_EN As System.Windows.Forms.Button
    Friend WithEvents ctrl_08_VorhGrad As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ctrl_07_TorpSchiffWinkel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ctrl_41_Foto As System.Windows.Forms.Button
    Friend WithEvents ctrl_04_GeschwBerechnen As System.Windows.Forms.Button

End Class
