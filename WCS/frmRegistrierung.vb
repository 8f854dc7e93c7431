Public Class frmRegistrierung
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label_Hinweis As New Label
    Friend WithEvents Label_Name As New Label
    Friend WithEvents TextBox_Name As New TextBox
    Friend WithEvents Label_Code As New Label
    Friend WithEvents TextBox_Code As New TextBox
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnAbbrechen As New Button

    ' Registrierungsdialog: Name und Code eingeben. Ob die Eingabe gilt, prüft danach RegistriertCheck.
    Public Sub New()
        Me.Text = "WCS - Registrierung"
        Me.ClientSize = New Size(320, 150)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Label_Hinweis.SetBounds(10, 10, 300, 30)
        Label_Hinweis.Text = "Bitte geben Sie Ihren Namen und Ihren Registrierungscode ein."
        Label_Name.SetBounds(10, 48, 80, 20)
        Label_Name.Text = "Name:"
        TextBox_Name.SetBounds(90, 45, 220, 20)
        Label_Code.SetBounds(10, 78, 80, 20)
        Label_Code.Text = "Code:"
        TextBox_Code.SetBounds(90, 75, 220, 20)
        btnOK.SetBounds(150, 112, 75, 26)
        btnOK.Text = "OK"
        btnOK.DialogResult = DialogResult.OK
        btnAbbrechen.SetBounds(235, 112, 75, 26)
        btnAbbrechen.Text = "Abbrechen"
        btnAbbrechen.DialogResult = DialogResult.Cancel
        Me.AcceptButton = btnOK
        Me.CancelButton = btnAbbrechen
        Me.Controls.AddRange(New Control() {Label_Hinweis, Label_Name, TextBox_Name, Label_Code, TextBox_Code, btnOK, btnAbbrechen})
    End Sub

End Class
