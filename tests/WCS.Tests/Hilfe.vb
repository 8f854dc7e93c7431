Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Rahmen der WCS-Tests: jeder Test läuft in einem eigenen Fenster-Thread (de-DE), hinter der
' Lizenzprüfung, mit der Ersatzkamera auf selbst erzeugten Bildern. Modale Fenster schließt ein
' Timer wie ein Benutzer und schreibt sie ins Protokoll Dialoge.
Module Hilfe
    Public Const Alle As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Public Dialoge As New List(Of String)
    ' Antwort bekommt jedes modale Fenster zuerst; False lässt es vom Timer schließen.
    Public Antwort As Func(Of Form, Boolean)
    Public Ordner As String        ' Arbeitsordner des Tests (device.xml)
    Private ReadOnly Bin As String = Path.GetDirectoryName(GetType(Hilfe).Assembly.Location)
    ' Form1 sucht Language.txt neben der laufenden exe, hier neben dem Testläufer.
    Private ReadOnly Sprache As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "Language.txt")

    ' Die Schlüssel so öffnen wie Form1: Monos Registry hält je Schreibweise eigene Zwischenstände.
    Function Schluessel(ByVal name As String) As RegistryKey
        Return Registry.LocalMachine.CreateSubKey("Software\\\\" & name)
    End Function

    ' Body läuft in einem frischen Fenster-Thread; IK1 = Tage seit der Installation; Einstellungen wie
    ' nach dem ersten Start, bei erstStart keine. weiter: Ordner und Registry des letzten Laufs behalten.
    Sub Lauf(ByVal body As Action, Optional ByVal tage As Double = 2, Optional ByVal mitSprache As Boolean = True,
             Optional ByVal weiter As Boolean = False, Optional ByVal erstStart As Boolean = False)
        LicenceHelper.BeginBehindLicenceCheck()
        If Not weiter Then
            If Ordner IsNot Nothing Then Directory.Delete(Ordner, True)
            Ordner = Path.Combine(Path.GetTempPath(), "wcs-test-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(Path.Combine(Ordner, "bilder"))
            Schluessel("cwreg2").SetValue("IK1", DateTime.UtcNow.AddDays(-tage).Ticks, RegistryValueKind.QWord)
            Schluessel("cwreg2").DeleteValue("tlt", False)
            If erstStart Then
                Registry.LocalMachine.DeleteSubKeyTree("Software\\\\WCS", False)
            Else
                For Each w In {"Breitengrad|48° 07' 04""", "ArcSecFaktorX|1", "ArcSecFaktorY|1", "InvertRA|1", "InvertDEC|1", "Timing|450", "ArcSec|False"}
                    Schluessel("WCS").SetValue(w.Split("|"c)(0), w.Split("|"c)(1))
                Next
            End If
        End If
        If mitSprache Then File.Copy(Path.Combine(Bin, "Language.txt"), Sprache, True)
        Environment.SetEnvironmentVariable("STANDIN_CAMERA_FRAMES", Path.Combine(Ordner, "bilder"))
        Environment.CurrentDirectory = Ordner
        Dialoge.Clear()
        Antwort = Nothing
        Dim fehler As Exception = Nothing
        Dim t As New Thread(Sub()
                                Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
                                Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture
                                Dim schliesser As New Windows.Forms.Timer With {.Interval = 100}
                                AddHandler schliesser.Tick, AddressOf Schliessen
                                schliesser.Start()
                                Try
                                    body()
                                Catch ex As Exception
                                    fehler = ex
                                End Try
                                schliesser.Dispose()
                                For Each fo As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    fo.Dispose()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not t.Join(60000) Then Throw New TimeoutException("Fenster-Thread hängt: " & String.Join(" | ", Dialoge))
        Environment.CurrentDirectory = Bin
        File.Delete(Sprache)
        If fehler IsNot Nothing Then Console.WriteLine("DIALOGE: " & String.Join(" | ", Dialoge))
        If fehler IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fehler).Throw()
    End Sub

    Private Sub Schliessen(ByVal sender As Object, ByVal e As EventArgs)
        For Each fo As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not fo.Modal OrElse Equals(fo.Tag, "zu") Then Continue For
            fo.Tag = "zu"
            Dim text = GetType(Form).Assembly.GetType("System.Windows.Forms.MessageBox+MessageBoxForm").GetField("msgbox_text", Alle)
            Dialoge.Add(fo.GetType().Name & ": " & If(fo.GetType() Is text.DeclaringType, text.GetValue(fo), fo.Text))
            If Antwort Is Nothing OrElse Not Antwort(fo) Then fo.Close()
        Next
    End Sub

    ' Beantwortet ein Meldungsfenster mit r (wie der Klick auf die Schaltfläche).
    Function Knopf(ByVal fo As Form, ByVal r As DialogResult) As Boolean
        If fo.GetType().Name <> "MessageBoxForm" OrElse Not Feld(fo, "msgbox_buttons").ToString().Contains(r.ToString()) Then Return False
        fo.DialogResult = r
        Return True
    End Function

    Function Alles(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(k) {k}.Concat(Alles(k)))
    End Function

    ' Schreibt je Stern-Position ein Bild in den Kameraordner (n: Nummer des ersten Bildes).
    Sub Bilder(ByVal n As Integer, ByVal ParamArray pos() As Point)
        For Each p In pos
            Using b = Sternbild(p.X, p.Y)
                b.Save(Path.Combine(Ordner, "bilder", n.ToString("000") & ".png"), Imaging.ImageFormat.Png)
            End Using
            n += 1
        Next
    End Sub

    ' 640x480, dunkel, Stern: Kern (Helligkeit 255) mit Rand 5x5 (150); dunkel auf hell, wenn invert.
    Function Sternbild(ByVal x As Integer, ByVal y As Integer, Optional ByVal invert As Boolean = False) As Bitmap
        Dim b As New Bitmap(640, 480)
        Using g = Graphics.FromImage(b)
            g.Clear(If(invert, Color.White, Color.Black))
        End Using
        For dy = -2 To 2
            For dx = -2 To 2
                Dim v = If(dx = 0 And dy = 0, 255, 150)
                If invert Then v = 255 - v
                If x + dx >= 0 And x + dx < 640 And y + dy >= 0 And y + dy < 480 Then b.SetPixel(x + dx, y + dy, Color.FromArgb(v, v, v))
            Next
        Next
        Return b
    End Function

    Function Starten() As WCS.Form1
        Dim f As New WCS.Form1
        f.Show()
        Pumpe(200)
        Return f
    End Function

    Sub Pumpe(ByVal ms As Integer)
        Dim ende = DateTime.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While DateTime.Now < ende
    End Sub

    Function Ctl(ByVal f As Form, ByVal name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    Function Feld(ByVal o As Object, ByVal name As String) As Object
        Dim fi = o.GetType().GetField(name, Alle)
        If fi IsNot Nothing Then Return fi.GetValue(o)
        Return o.GetType().GetProperty(name, Alle).GetValue(o, Nothing)
    End Function

    Sub Setze(ByVal o As Object, ByVal name As String, ByVal wert As Object)
        o.GetType().GetField(name, Alle).SetValue(o, wert)
    End Sub

    Function Rufe(ByVal o As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(name, Alle).Invoke(o, args)
    End Function

    ' Start wie der Knopf; danach liefert Bild() die Bilder im Takt des Tests statt des Timers.
    Sub StartKnopf(ByVal f As WCS.Form1)
        CType(Ctl(f, "btnStart"), Button).PerformClick()
        Feld(f, "Timer1").Stop()
    End Sub

    ' Ein Timer1-Takt; sek: Messzeit in Sekunden (StartZeit wird zurückgesetzt).
    Sub Bild(ByVal f As WCS.Form1, Optional ByVal sek As Integer = -1)
        If sek >= 0 Then Setze(f, "StartZeit", DateTime.Now.AddSeconds(-sek))
        Rufe(f, "GetNewImage")
        Application.DoEvents()
    End Sub

    Sub Klick(ByVal f As WCS.Form1, ByVal x As Integer, ByVal y As Integer)
        Rufe(Ctl(f, "Analysefenster"), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    Function Pixel(ByVal f As WCS.Form1, ByVal x As Integer, ByVal y As Integer) As Color
        Return CType(CType(Ctl(f, "Analysefenster"), PictureBox).Image, Bitmap).GetPixel(x, y)
    End Function

    Function Txt(ByVal f As WCS.Form1, ByVal name As String) As String
        Return Ctl(f, name).Text
    End Function
End Module
