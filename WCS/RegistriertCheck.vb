Public Class RegistriertCheck

    ' Prüft, ob das Programm registriert ist. Das Schema der Registrierungscodes liegt nicht vor,
    ' daher wird keine Registrierung angenommen: das Programm läuft als Testversion.
    Public Function CalcCode() As Boolean
        Return False
    End Function

End Class
