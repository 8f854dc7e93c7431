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
