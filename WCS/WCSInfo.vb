Public Class WCSInfo
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label_Info As New Label
    Friend WithEvents btnOK As New Button

    ' Programm-Info: Name, Version und Zweck des Programms
    Public Sub New()
        Me.Text = "WCS - Programm-Info"
        Me.ClientSize = New Size(320, 130)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Label_Info.SetBounds(10, 10, 300, 76)
        Label_Info.Text = "WCS " & Application.ProductVersion & vbNewLine & vbNewLine & _
            "Einnordungshilfe nach der Scheiner-Methode: misst die Drift eines Sterns im Kamerabild " & _
            "und zeigt die Korrektur für Polhöhe und Azimut."
        btnOK.SetBounds(235, 94, 75, 26)
        btnOK.Text = "OK"
        btnOK.DialogResult = DialogResult.OK
        Me.AcceptButton = btnOK
        Me.CancelButton = btnOK
        Me.Controls.AddRange(New Control() {Label_Info, btnOK})
    End Sub

End Class
