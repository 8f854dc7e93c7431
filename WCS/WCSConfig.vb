Public Class WCSConfig
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label_Timing As New Label
    Friend WithEvents Num_Timing As New NumericUpDown
    Friend WithEvents CheckBox_ArcSec As New CheckBox
    Friend WithEvents Label_FaktorX As New Label
    Friend WithEvents Num_FaktorX As New NumericUpDown
    Friend WithEvents Label_FaktorY As New Label
    Friend WithEvents Num_FaktorY As New NumericUpDown
    Friend WithEvents CheckBox_InvertRA As New CheckBox
    Friend WithEvents CheckBox_InvertDEC As New CheckBox
    Friend WithEvents btnSpeichern As New Button
    Friend WithEvents btnAbbrechen As New Button

    ' Einstellungen, die Form1 beim Start der Messung aus HKLM\Software\WCS liest
    Public Sub New()
        Me.Text = "WCS - Einstellungen"
        Me.ClientSize = New Size(300, 236)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Label_Timing.SetBounds(10, 12, 170, 20)
        Label_Timing.Text = "Bildanalyse alle [ms]:"
        Num_Timing.SetBounds(190, 10, 100, 20)
        Num_Timing.Minimum = 100
        Num_Timing.Maximum = 2000
        CheckBox_ArcSec.SetBounds(10, 40, 280, 20)
        CheckBox_ArcSec.Text = "Anzeige in Bogensekunden ("")"
        Label_FaktorX.SetBounds(10, 68, 170, 20)
        Label_FaktorX.Text = "Bogensekunden je Pixel X:"
        Num_FaktorX.SetBounds(190, 66, 100, 20)
        Label_FaktorY.SetBounds(10, 96, 170, 20)
        Label_FaktorY.Text = "Bogensekunden je Pixel Y:"
        Num_FaktorY.SetBounds(190, 94, 100, 20)
        For Each n As NumericUpDown In New NumericUpDown() {Num_FaktorX, Num_FaktorY}
            n.DecimalPlaces = 3
            n.Increment = 0.1D
            n.Minimum = 0.001D
            n.Maximum = 100
        Next
        CheckBox_InvertRA.SetBounds(10, 124, 280, 20)
        CheckBox_InvertRA.Text = "RA-Korrektur invertieren"
        CheckBox_InvertDEC.SetBounds(10, 150, 280, 20)
        CheckBox_InvertDEC.Text = "DEC-Korrektur invertieren"
        btnSpeichern.SetBounds(120, 198, 80, 26)
        btnSpeichern.Text = "Speichern"
        btnAbbrechen.SetBounds(210, 198, 80, 26)
        btnAbbrechen.Text = "Abbrechen"
        btnAbbrechen.DialogResult = DialogResult.Cancel
        Me.AcceptButton = btnSpeichern
        Me.CancelButton = btnAbbrechen
        Me.Controls.AddRange(New Control() {Label_Timing, Num_Timing, CheckBox_ArcSec, Label_FaktorX, Num_FaktorX, _
            Label_FaktorY, Num_FaktorY, CheckBox_InvertRA, CheckBox_InvertDEC, btnSpeichern, btnAbbrechen})
    End Sub

    Private Sub WCSConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fehlende oder ungültige Werte zeigen die Voreinstellung
        Dim reg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\\\WCS")
        Setze(Num_Timing, reg, "Timing", 400)
        Setze(Num_FaktorX, reg, "ArcSecFaktorX", 1)
        Setze(Num_FaktorY, reg, "ArcSecFaktorY", 1)
        Try
            CheckBox_ArcSec.Checked = CBool(reg.GetValue("ArcSec", False))
            CheckBox_InvertRA.Checked = (CInt(reg.GetValue("InvertRA", 1)) = -1)
            CheckBox_InvertDEC.Checked = (CInt(reg.GetValue("InvertDEC", 1)) = -1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Setze(ByVal n As NumericUpDown, ByVal reg As Microsoft.Win32.RegistryKey, ByVal name As String, ByVal vorgabe As Decimal)
        Dim v As Decimal = vorgabe
        Try
            v = CDec(reg.GetValue(name, vorgabe))
        Catch ex As Exception
        End Try
        n.Value = Math.Min(Math.Max(v, n.Minimum), n.Maximum)
    End Sub

    Private Sub btnSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpeichern.Click
        Dim reg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\\\WCS", True)
        reg.SetValue("Timing", CStr(CInt(Num_Timing.Value)))
        reg.SetValue("ArcSec", CheckBox_ArcSec.Checked)
        reg.SetValue("ArcSecFaktorX", CDbl(Num_FaktorX.Value))
        reg.SetValue("ArcSecFaktorY", CDbl(Num_FaktorY.Value))
        reg.SetValue("InvertRA", If(CheckBox_InvertRA.Checked, -1, 1))
        reg.SetValue("InvertDEC", If(CheckBox_InvertDEC.Checked, -1, 1))
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
