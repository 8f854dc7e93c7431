Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Analysefenster = New System.Windows.Forms.PictureBox
        Me.IcImagingControl1 = New BRARERIX.Imaging.ICImagingControl
        Me.Label2 = New System.Windows.Forms.Label
        Me.C1Chart1 = New C1.Win.C1Chart.C1Chart
        Me.C1Chart3D1 = New C1.Win.C1Chart3D.C1Chart3D
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.RadioButton_Polhöhe = New System.Windows.Forms.RadioButton
        Me.RadioButton_RA = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox_Breitengrad = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox_DEC_Stern = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Status = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.TextBox_Info = New System.Windows.Forms.TextBox
        Me.btnStart = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnKorrektur = New System.Windows.Forms.Button
        Me.btn_calibrate = New System.Windows.Forms.Button
        Me.Device_Btn = New System.Windows.Forms.Button
        Me.CamSetup = New System.Windows.Forms.Button
        Me.Button_Config = New System.Windows.Forms.Button
        Me.ProgrammInfo = New System.Windows.Forms.Button
        Me.CheckBox_JF = New System.Windows.Forms.CheckBox
        Me.CheckBox_Pfad = New System.Windows.Forms.CheckBox
        Me.CheckBox_invert = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.CheckBox_Sternanalyse = New System.Windows.Forms.CheckBox
        Me.CheckBox_3D = New System.Windows.Forms.CheckBox
        Me.Checkbox_FS = New System.Windows.Forms.CheckBox
        Me.CheckBox_Genauigkeit = New System.Windows.Forms.CheckBox
        Me.Timer1 = New System.Timers.Timer
        Me.Timer_Calibrate = New System.Timers.Timer
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.sfdImage = New System.Windows.Forms.SaveFileDialog
        CType(Me.Analysefenster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IcImagingControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Timer_Calibrate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Analysefenster: Kamerabild 1:1, Mausklick wählt den Stern
        '
        Me.Analysefenster.BackColor = System.Drawing.Color.Black
        Me.Analysefenster.Location = New System.Drawing.Point(0, 0)
        Me.Analysefenster.Name = "Analysefenster"
        Me.Analysefenster.Size = New System.Drawing.Size(640, 480)
        Me.Analysefenster.TabStop = False
        '
        'IcImagingControl1: liefert die Bilder, die Anzeige übernimmt das Analysefenster
        '
        Me.IcImagingControl1.Location = New System.Drawing.Point(994, 624)
        Me.IcImagingControl1.Name = "IcImagingControl1"
        Me.IcImagingControl1.Size = New System.Drawing.Size(4, 4)
        Me.IcImagingControl1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(646, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(218, 16)
        Me.Label2.Text = "Drift RA / DEC:"
        '
        'C1Chart1: Drift über die Zeit
        '
        Me.C1Chart1.Location = New System.Drawing.Point(646, 20)
        Me.C1Chart1.Name = "C1Chart1"
        Me.C1Chart1.Size = New System.Drawing.Size(218, 136)
        Me.C1Chart1.ChartGroups.ChartGroupsCollection(0).ChartData.SeriesList.Add(New C1.Win.C1Chart.ChartDataSeries With {.Label = "RA", .LineColor = System.Drawing.Color.Red})
        Me.C1Chart1.ChartGroups.ChartGroupsCollection(0).ChartData.SeriesList.Add(New C1.Win.C1Chart.ChartDataSeries With {.Label = "DEC", .LineColor = System.Drawing.Color.Blue})
        '
        'C1Chart3D1: Helligkeitsverteilung um den Stern
        '
        Me.C1Chart3D1.Location = New System.Drawing.Point(544, 352)
        Me.C1Chart3D1.Name = "C1Chart3D1"
        Me.C1Chart3D1.Size = New System.Drawing.Size(320, 270)
        Me.C1Chart3D1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.RadioButton_Polhöhe)
        Me.GroupBox1.Controls.Add(Me.RadioButton_RA)
        Me.GroupBox1.Location = New System.Drawing.Point(646, 160)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(218, 82)
        Me.GroupBox1.Text = "Justage"
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 16)
        Me.Label1.Text = "Korrektur der:"
        Me.RadioButton_Polhöhe.Checked = True
        Me.RadioButton_Polhöhe.Location = New System.Drawing.Point(6, 34)
        Me.RadioButton_Polhöhe.Name = "RadioButton_Polhöhe"
        Me.RadioButton_Polhöhe.Size = New System.Drawing.Size(206, 20)
        Me.RadioButton_Polhöhe.Text = "Polhöhe (Stern im Osten)"
        Me.RadioButton_RA.Location = New System.Drawing.Point(6, 56)
        Me.RadioButton_RA.Name = "RadioButton_RA"
        Me.RadioButton_RA.Size = New System.Drawing.Size(206, 20)
        Me.RadioButton_RA.Text = "Azimut (Stern im Meridian)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TextBox_Breitengrad)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.TextBox_DEC_Stern)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(646, 246)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(218, 100)
        Me.GroupBox2.Text = "Koordinaten"
        Me.Label4.Location = New System.Drawing.Point(6, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 16)
        Me.Label4.Text = "Breitengrad:"
        Me.TextBox_Breitengrad.Location = New System.Drawing.Point(100, 17)
        Me.TextBox_Breitengrad.Name = "TextBox_Breitengrad"
        Me.TextBox_Breitengrad.Size = New System.Drawing.Size(110, 20)
        Me.TextBox_Breitengrad.Text = "48° 07' 04"""
        Me.Label5.Location = New System.Drawing.Point(6, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 16)
        Me.Label5.Text = "DEC Stern:"
        Me.TextBox_DEC_Stern.Enabled = False
        Me.TextBox_DEC_Stern.Location = New System.Drawing.Point(100, 43)
        Me.TextBox_DEC_Stern.Name = "TextBox_DEC_Stern"
        Me.TextBox_DEC_Stern.Size = New System.Drawing.Size(110, 20)
        Me.TextBox_DEC_Stern.Text = "0° 00' 00"""
        Me.Label3.Location = New System.Drawing.Point(6, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(206, 16)
        Me.Label3.Text = "gg° mm' ss""  |  gg° mm,mm'  |  gg,dd"
        '
        'GroupBox3: Messwerte
        '
        Me.GroupBox3.Controls.Add(Me.Status)
        Me.GroupBox3.Location = New System.Drawing.Point(0, 486)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(270, 140)
        Me.GroupBox3.Text = "Status"
        Me.Status.Location = New System.Drawing.Point(6, 16)
        Me.Status.Multiline = True
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Status.Size = New System.Drawing.Size(258, 118)
        '
        'GroupBox5: Bedienungshinweise
        '
        Me.GroupBox5.Controls.Add(Me.TextBox_Info)
        Me.GroupBox5.Location = New System.Drawing.Point(276, 486)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(262, 140)
        Me.GroupBox5.Text = "Info"
        Me.TextBox_Info.Location = New System.Drawing.Point(6, 16)
        Me.TextBox_Info.Multiline = True
        Me.TextBox_Info.Name = "TextBox_Info"
        Me.TextBox_Info.ReadOnly = True
        Me.TextBox_Info.Size = New System.Drawing.Size(250, 118)
        '
        'Schaltflächen rechts
        '
        Me.btnStart.BackColor = System.Drawing.Color.DarkGreen
        Me.btnStart.ForeColor = System.Drawing.Color.White
        Me.btnStart.Location = New System.Drawing.Point(870, 6)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(124, 26)
        Me.btnStart.Text = "Messung starten"
        Me.btnStop.Location = New System.Drawing.Point(870, 36)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(124, 26)
        Me.btnStop.Text = "Stopp"
        Me.GroupBox4.Controls.Add(Me.btnKorrektur)
        Me.GroupBox4.Location = New System.Drawing.Point(870, 66)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(124, 52)
        Me.GroupBox4.Text = "Korrektur"
        Me.btnKorrektur.BackColor = System.Drawing.Color.FromArgb(64, 0, 0)
        Me.btnKorrektur.Enabled = False
        Me.btnKorrektur.ForeColor = System.Drawing.Color.White
        Me.btnKorrektur.Location = New System.Drawing.Point(6, 18)
        Me.btnKorrektur.Name = "btnKorrektur"
        Me.btnKorrektur.Size = New System.Drawing.Size(112, 26)
        Me.btnKorrektur.Text = "Korrektur anzeigen"
        Me.btn_calibrate.BackColor = System.Drawing.Color.DarkRed
        Me.btn_calibrate.ForeColor = System.Drawing.Color.White
        Me.btn_calibrate.Location = New System.Drawing.Point(870, 124)
        Me.btn_calibrate.Name = "btn_calibrate"
        Me.btn_calibrate.Size = New System.Drawing.Size(124, 26)
        Me.btn_calibrate.Text = "Kalibrieren"
        Me.Device_Btn.Location = New System.Drawing.Point(870, 154)
        Me.Device_Btn.Name = "Device_Btn"
        Me.Device_Btn.Size = New System.Drawing.Size(124, 26)
        Me.Device_Btn.Text = "Kamera wählen"
        Me.CamSetup.Location = New System.Drawing.Point(870, 184)
        Me.CamSetup.Name = "CamSetup"
        Me.CamSetup.Size = New System.Drawing.Size(124, 26)
        Me.CamSetup.Text = "Kamera-Setup"
        Me.Button_Config.Location = New System.Drawing.Point(870, 214)
        Me.Button_Config.Name = "Button_Config"
        Me.Button_Config.Size = New System.Drawing.Size(124, 26)
        Me.Button_Config.Text = "Einstellungen"
        Me.ProgrammInfo.Location = New System.Drawing.Point(870, 244)
        Me.ProgrammInfo.Name = "ProgrammInfo"
        Me.ProgrammInfo.Size = New System.Drawing.Size(124, 26)
        Me.ProgrammInfo.Text = "Programm-Info"
        Me.CheckBox_JF.Location = New System.Drawing.Point(870, 278)
        Me.CheckBox_JF.Name = "CheckBox_JF"
        Me.CheckBox_JF.Size = New System.Drawing.Size(124, 20)
        Me.CheckBox_JF.Text = "Fadenkreuz"
        Me.CheckBox_Pfad.Checked = True
        Me.CheckBox_Pfad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Pfad.Location = New System.Drawing.Point(870, 300)
        Me.CheckBox_Pfad.Name = "CheckBox_Pfad"
        Me.CheckBox_Pfad.Size = New System.Drawing.Size(124, 20)
        Me.CheckBox_Pfad.Text = "Pfad anzeigen"
        Me.CheckBox_invert.Location = New System.Drawing.Point(870, 322)
        Me.CheckBox_invert.Name = "CheckBox_invert"
        Me.CheckBox_invert.Size = New System.Drawing.Size(124, 20)
        Me.CheckBox_invert.Text = "Invertieren"
        '
        'GroupBox6: 3D-Sternanalyse
        '
        Me.GroupBox6.Controls.Add(Me.CheckBox_Sternanalyse)
        Me.GroupBox6.Controls.Add(Me.CheckBox_3D)
        Me.GroupBox6.Controls.Add(Me.Checkbox_FS)
        Me.GroupBox6.Controls.Add(Me.CheckBox_Genauigkeit)
        Me.GroupBox6.Location = New System.Drawing.Point(870, 348)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(124, 108)
        Me.GroupBox6.Text = "Sternanalyse:"
        Me.CheckBox_Sternanalyse.Location = New System.Drawing.Point(6, 18)
        Me.CheckBox_Sternanalyse.Name = "CheckBox_Sternanalyse"
        Me.CheckBox_Sternanalyse.Size = New System.Drawing.Size(112, 20)
        Me.CheckBox_Sternanalyse.Text = "Anzeigen"
        Me.CheckBox_3D.Checked = True
        Me.CheckBox_3D.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_3D.Location = New System.Drawing.Point(6, 40)
        Me.CheckBox_3D.Name = "CheckBox_3D"
        Me.CheckBox_3D.Size = New System.Drawing.Size(112, 20)
        Me.CheckBox_3D.Text = "3D"
        Me.Checkbox_FS.Location = New System.Drawing.Point(6, 62)
        Me.Checkbox_FS.Name = "Checkbox_FS"
        Me.Checkbox_FS.Size = New System.Drawing.Size(112, 20)
        Me.Checkbox_FS.Text = "Vollbild"
        Me.CheckBox_Genauigkeit.Location = New System.Drawing.Point(6, 84)
        Me.CheckBox_Genauigkeit.Name = "CheckBox_Genauigkeit"
        Me.CheckBox_Genauigkeit.Size = New System.Drawing.Size(112, 20)
        Me.CheckBox_Genauigkeit.Text = "Feines Raster"
        '
        'Timer1: Bildanalyse, Elapsed im Fenster-Thread
        '
        Me.Timer1.Interval = 400
        Me.Timer1.SynchronizingObject = Me
        Me.Timer_Calibrate.Interval = 1000
        Me.Timer_Calibrate.SynchronizingObject = Me
        '
        'Timer2: 3D-Ansicht neu zeichnen
        '
        Me.Timer2.Interval = 1000
        Me.ToolTip1.SetToolTip(Me.Device_Btn, "Kamera auswählen")
        Me.ToolTip1.SetToolTip(Me.CamSetup, "Kamera-Einstellungen")
        Me.sfdImage.Filter = "Bitmap (*.bmp)|*.bmp"
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(1000, 630)
        Me.Controls.Add(Me.C1Chart3D1)
        Me.Controls.Add(Me.Analysefenster)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C1Chart1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btn_calibrate)
        Me.Controls.Add(Me.Device_Btn)
        Me.Controls.Add(Me.CamSetup)
        Me.Controls.Add(Me.Button_Config)
        Me.Controls.Add(Me.ProgrammInfo)
        Me.Controls.Add(Me.CheckBox_JF)
        Me.Controls.Add(Me.CheckBox_Pfad)
        Me.Controls.Add(Me.CheckBox_invert)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.IcImagingControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "WCS - Einnordungshilfe"
        CType(Me.Analysefenster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IcImagingControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Timer_Calibrate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents TextBox_Info As System.Windows.Forms.TextBox
    Friend WithEvents btnKorrektur As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_Breitengrad As System.Windows.Forms.TextBox
    Friend WithEvents Status As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton_Polhöhe As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_DEC_Stern As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton_RA As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Timer1 As System.Timers.Timer
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents CheckBox_JF As System.Windows.Forms.CheckBox
    Friend WithEvents sfdImage As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents IcImagingControl1 As BRARERIX.Imaging.ICImagingControl
    Friend WithEvents ProgrammInfo As System.Windows.Forms.Button
    Friend WithEvents Device_Btn As System.Windows.Forms.Button
    Friend WithEvents CamSetup As System.Windows.Forms.Button
    Friend WithEvents Timer_Calibrate As System.Timers.Timer
    Friend WithEvents btn_calibrate As System.Windows.Forms.Button
    Friend WithEvents Button_Config As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Pfad As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_invert As System.Windows.Forms.CheckBox
    Friend WithEvents C1Chart1 As C1.Win.C1Chart.C1Chart
    Friend WithEvents CheckBox_Genauigkeit As System.Windows.Forms.CheckBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Sternanalyse As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_3D As System.Windows.Forms.CheckBox
    Friend WithEvents Analysefenster As System.Windows.Forms.PictureBox
    Friend WithEvents Checkbox_FS As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents C1Chart3D1 As C1.Win.C1Chart3D.C1Chart3D
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
