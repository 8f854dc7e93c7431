Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Xunit

' Die Bedienung des Programms durch Form1, wie das Programm es zusammensetzt.
Public Class Bedienung

    Private Shared Function P(ByVal x As Integer, ByVal y As Integer) As Point
        Return New Point(x, y)
    End Function

    <Fact> Public Sub Start_GeraetSpracheTestzeitEinstellungen()
        ' Erster Start: kein device.xml -> Gerätedialog; englische Texte; Testzeit-Hinweis; Voreinstellungen
        Lauf(Sub()
                 Bilder(0, P(300, 240))
                 Dim f = Starten()
                 Assert.True(Feld(f, "IcImagingControl1").DeviceValid)
                 Assert.Equal("Adjustment", Txt(f, "GroupBox1"))
                 Assert.Equal("Star analysis:", Txt(f, "GroupBox6"))
                 Assert.StartsWith("Enter your latitude", Txt(f, "TextBox_Info"))
                 Assert.Equal({"MessageBoxForm: This trial version can be used for 28 more days."}, Dialoge)
                 Assert.Equal("48° 07' 04""", Schluessel("WCS").GetValue("Breitengrad"))
                 Assert.Equal("1", CStr(Schluessel("WCS").GetValue("ArcSecFaktorX")))
                 Assert.Equal("1", CStr(Schluessel("WCS").GetValue("ArcSecFaktorY")))
             End Sub, erstStart:=True)
        ' Gespeicherte Einstellungen werden gelesen
        Lauf(Sub()
                 Bilder(0, P(300, 240))
                 Dim k = Schluessel("WCS")
                 For Each w In {"Breitengrad|50° 30' 00""", "ArcSecFaktorX|1,5", "ArcSecFaktorY|2", "InvertRA|-1", "InvertDEC|1", "ArcSec|True"}
                     k.SetValue(w.Split("|"c)(0), w.Split("|"c)(1))
                 Next
                 Dim f = Starten()
                 Assert.Equal("50° 30' 00""", Txt(f, "TextBox_Breitengrad"))
                 Assert.Equal(1.5, Feld(f, "ArcSecFaktorX"))
                 Assert.Equal(-1, Feld(f, "InvertRA"))
                 Assert.True(Feld(f, "ArcSec"))
             End Sub)
        ' Ohne Bilder kein Gerät: Meldung, Programmende
        Lauf(Sub()
                 Dim f = Starten()
                 Assert.Equal({"MessageBoxForm: No device was selected. Program Exit."}, Dialoge)
                 Assert.False(f.Visible)
             End Sub)
        ' Ohne Language.txt: deutsche Texte nach "Ja", Ende nach "Nein"
        For Each ja In {True, False}
            Lauf(Sub()
                     Bilder(0, P(300, 240))
                     Antwort = Function(fo) Knopf(fo, If(ja, DialogResult.Yes, DialogResult.No))
                     Dim f = Starten()
                     Assert.StartsWith("MessageBoxForm: No languagefile found.", Dialoge(0))
                     Assert.Equal(ja, f.Visible)
                     If ja Then Assert.Equal("Justage", Txt(f, "GroupBox1"))
                 End Sub, mitSprache:=False)
        Next
    End Sub

    <Fact> Public Sub Breitengrad_und_Deklination()
        Lauf(Sub()
                 Bilder(0, P(300, 240))
                 Dim f = Starten()
                 Dialoge.Clear()
                 Dim tb = Ctl(f, "TextBox_Breitengrad")
                 tb.Text = "49° 30,5'"
                 Rufe(tb, "OnLeave", EventArgs.Empty)
                 Assert.Equal("49° 30,5'", Schluessel("WCS").GetValue("Breitengrad"))
                 Assert.Empty(Dialoge)
                 Dim dec = Ctl(f, "TextBox_DEC_Stern")
                 Assert.False(dec.Enabled)
                 CType(Ctl(f, "RadioButton_RA"), RadioButton).Checked = True
                 Assert.True(dec.Enabled)
                 dec.Text = "20 Grad"
                 Rufe(dec, "OnLeave", EventArgs.Empty)
                 Assert.Equal({"MessageBoxForm: Wrong Dataformat! -> 20 Grad" & vbNewLine & "use either gg° mm' ss"""", gg° mm,mm' or gg,dd"}, Dialoge)
             End Sub)
    End Sub

    <Fact> Public Sub Messung_Stern_Verfolgen()
        Lauf(Sub()
                 ' Bild 0 vor dem Klick, 1..4 für den Ursprung (Mittel 301/241), dann Drift
                 Bilder(0, P(300, 240), P(302, 243), P(303, 241), P(301, 242), P(299, 239), P(303, 239), P(305, 236), P(305, 236))
                 Dim f = Starten()
                 StartKnopf(f)
                 Assert.Equal("Measurement started. Click a star in the picture.", Txt(f, "Status"))
                 Bild(f)
                 Klick(f, 300, 240)
                 Assert.Equal(1000.0, Feld(f, "Timer1").Interval)
                 Assert.Contains("Star [x/y]: 300/240 (4px x 4px)", Txt(f, "Status"))
                 Assert.StartsWith("Measuring the drift", Txt(f, "TextBox_Info"))
                 Bild(f, 1)
                 Assert.Contains("Origin [x/y]: 300/240", Txt(f, "Status"))
                 For s = 2 To 4
                     Bild(f, s)
                 Next
                 Assert.Contains("Origin [x/y]: 301/241", Txt(f, "Status"))
                 Bild(f, 10)
                 Assert.Contains("Drift [dx/dy]: 2/2, B:765", Txt(f, "Status"))
                 Assert.False(Ctl(f, "btnKorrektur").Enabled)
                 Bild(f, 120)
                 Dim st = Txt(f, "Status")
                 Assert.Contains("dt: 120 Sekunden", st)
                 Assert.Contains("ddA: 572", st)
                 Assert.Contains("MW5: 114", st)
                 Assert.True(Ctl(f, "btnKorrektur").Enabled)
                 Assert.StartsWith("The grey circle", Txt(f, "TextBox_Info"))
                 ' Korrekturkreis bei 305 - 114 = 191, Linien bei 188/194
                 Assert.Equal(Color.DimGray.ToArgb(), Pixel(f, 188, 5).ToArgb())
                 ' Spur: goldener Punkt der Sekunde 10 bei Ursprung + 2/2 = 303/239
                 Assert.Equal(Color.Gold.ToArgb(), Pixel(f, 303, 238).ToArgb())
                 ' Diagramm: RA = dx, DEC = dy - dx über die Sekunden
                 Dim serie = CType(Ctl(f, "C1Chart1"), C1.Win.C1Chart.C1Chart).ChartGroups.ChartGroupsCollection(0).ChartData.SeriesList
                 Dim ra = CType(Feld(serie(0).Y, "values"), Double()), de = CType(Feld(serie(1).Y, "values"), Double())
                 Assert.Equal({2.0, 4.0, 0.0, 1.0}, {ra(10), ra(120), de(10), de(120)})
                 Assert.Equal(120.0, CType(Feld(serie(0).X, "values"), Double())(120))
                 ' Stop setzt alles zurück; am Bildrand warnt der Klick
                 CType(Ctl(f, "btnStop"), Button).PerformClick()
                 Assert.Equal("Stopped", Txt(f, "Status"))
                 Assert.False(Ctl(f, "btnKorrektur").Enabled)
                 Assert.True(Ctl(f, "btnStart").Enabled)
                 Assert.False(Feld(f, "Tracking"))
                 StartKnopf(f)
                 Dialoge.Clear()
                 Klick(f, 620, 240) ' Suchfenster ab 600: läse bis Spalte 640
                 Assert.Equal({"MessageBoxForm: The star is too close to the edge of the picture. Move it towards the centre, then press Stop and Start again."}, Dialoge)
                 Assert.True(Feld(f, "Err_BildBereich"))
                 CType(Ctl(f, "btnStop"), Button).PerformClick()
                 Assert.False(Feld(f, "Err_BildBereich"))
                 ' Liefert die Kamera kein Bild, meldet der Takt den Fehler und gibt den nächsten Takt frei
                 StartKnopf(f)
                 Bild(f)
                 Directory.Delete(Path.Combine(Ordner, "bilder"), True)
                 Bild(f)
                 Assert.True(Feld(f, "WebCamError"))
                 Assert.False(Feld(f, "ImageProcessing"))
             End Sub)
    End Sub

    <Fact> Public Sub Korrekturanzeige()
        Lauf(Sub()
                 Bilder(0, P(300, 240), P(300, 240), P(300, 235))
                 Schluessel("WCS").SetValue("InvertRA", -1)
                 Dim f = Starten()
                 Setze(f, "RotationFaktor", 0.995)
                 Setze(f, "CamAlpha", 0.0997)
                 CType(Ctl(f, "RadioButton_RA"), RadioButton).Checked = True
                 StartKnopf(f)
                 Bild(f)
                 Klick(f, 300, 240)
                 Bild(f, 1)
                 Bild(f, 120)
                 ' RA: 228,6 * tan(48,1178°) * 5 / 2 = 637, gemittelt 127, / 0,995 = 128
                 Assert.Contains("ddA: 637", Txt(f, "Status"))
                 CType(Ctl(f, "btnKorrektur"), Button).PerformClick()
                 Bild(f)
                 Assert.False(Ctl(f, "btnKorrektur").Enabled)
                 Assert.Equal("Azimuth correction: turn the azimuth screw until the star sits in the green circle. The correction is larger than the picture: move the star 1x the distance of the markers first, then into the green circle.", Txt(f, "TextBox_Info"))
                 ' InvertRA -1: rot bei 320 - 128/2, grün bei 320 + 128/2, um 5,71° gedreht
                 Assert.Equal(Color.Red.ToArgb(), Pixel(f, f.RotateX(256, 241), f.RotateY(256, 241) - 10).ToArgb())
                 Assert.Equal(Color.Green.ToArgb(), Pixel(f, f.RotateX(384, 239), f.RotateY(384, 239) - 10).ToArgb())
                 ' Polhöhe, InvertDEC 1: grün unter, rot über der Mitte
                 CType(Ctl(f, "RadioButton_Polhöhe"), RadioButton).Checked = True
                 Bild(f)
                 Assert.Equal("Altitude correction: turn the altitude screw until the star sits in the green circle. Raise the altitude. The correction is larger than the picture: move the star 2x the distance of the markers first, then into the green circle.", Txt(f, "TextBox_Info"))
                 Assert.Equal(Color.Green.ToArgb(), Pixel(f, f.RotateX(320, 304) + 10, f.RotateY(320, 304)).ToArgb())
                 Assert.Equal(Color.Red.ToArgb(), Pixel(f, f.RotateX(320, 176) + 10, f.RotateY(320, 176)).ToArgb())
             End Sub)
        ' 1 px Drift in 100 Minuten: Mittelwert 0, beide Marken in der Bildmitte
        Lauf(Sub()
                 Bilder(0, P(300, 240), P(300, 240), P(300, 241))
                 Dim f = Starten()
                 StartKnopf(f)
                 Bild(f)
                 Klick(f, 300, 240)
                 Bild(f, 1)
                 Bild(f, 6000)
                 Assert.Equal(0, Feld(f, "Korr_Mittelwert"))
                 CType(Ctl(f, "btnKorrektur"), Button).PerformClick()
                 Bild(f)
                 Assert.Equal("Altitude correction: turn the altitude screw until the star sits in the green circle.", Txt(f, "TextBox_Info"))
             End Sub)
    End Sub

    <Fact> Public Sub Kalibrierung()
        Lauf(Sub()
                 Bilder(0, P(100, 200), P(500, 240))
                 Dim f = Starten()
                 CType(Ctl(f, "btn_calibrate"), Button).PerformClick()
                 Feld(f, "Timer1").Stop()
                 Assert.Equal("Calibration: put a star into the left green band and click it.", Txt(f, "TextBox_Info"))
                 Bild(f)
                 Assert.Equal(Color.Green.ToArgb(), Pixel(f, 150, 20).ToArgb())
                 Klick(f, 100, 200)
                 Bild(f)
                 Assert.Equal("Now move the star in RA only into the right green band and click it again.", Txt(f, "TextBox_Info"))
                 Klick(f, 500, 240)
                 Bild(f)
                 Assert.Equal("Calibration finished. Camera rotation: 5,71°", Txt(f, "TextBox_Info"))
                 Assert.Equal(0.995037, CDbl(Feld(f, "RotationFaktor")), 6)
                 Assert.True(Ctl(f, "btnStart").Enabled)
                 Assert.Equal(0, Feld(f, "CalibrationStep"))
             End Sub)
    End Sub

    <Fact> Public Sub Fadenkreuz_Invertiert_3D()
        Lauf(Sub()
                 Using b = Sternbild(300, 240, True)
                     b.Save(Path.Combine(Ordner, "bilder", "000.png"))
                 End Using
                 Dim f = Starten()
                 StartKnopf(f)
                 CType(Ctl(f, "CheckBox_JF"), CheckBox).Checked = True
                 Bild(f)
                 Assert.Equal(Color.Brown.ToArgb(), Pixel(f, 100, 20).ToArgb())
                 Assert.Equal(Color.DarkOrange.ToArgb(), Pixel(f, 317, 100).ToArgb())
                 CType(Ctl(f, "CheckBox_invert"), CheckBox).Checked = True
                 Klick(f, 300, 240)
                 Assert.Contains("Star [x/y]: 300/240 (4px x 4px)", Txt(f, "Status"))
                 Dim c3 = CType(Ctl(f, "C1Chart3D1"), C1.Win.C1Chart3D.C1Chart3D)
                 Dim gitter = c3.ChartGroups(0).ChartData.SetGrid
                 CType(Ctl(f, "CheckBox_Sternanalyse"), CheckBox).Checked = True
                 Rufe(f, "Timer2_Tick", Nothing, EventArgs.Empty)
                 Assert.True(c3.Visible)
                 Assert.Equal(C1.Win.C1Chart3D.View3DEnum.Surface, c3.ChartArea.View.View3D)
                 Assert.Equal({21, 21, 765, 450}, {gitter.RowCount, gitter.ColumnCount, CInt(gitter(10, 10)), CInt(gitter(9, 10))})
                 Assert.Equal(New Rectangle(544, 352, 320, 270), c3.Bounds)
                 CType(Ctl(f, "CheckBox_Genauigkeit"), CheckBox).Checked = True
                 CType(Ctl(f, "CheckBox_3D"), CheckBox).Checked = False
                 CType(Ctl(f, "Checkbox_FS"), CheckBox).Checked = True
                 Rufe(f, "Timer2_Tick", Nothing, EventArgs.Empty)
                 Assert.Equal(C1.Win.C1Chart3D.View3DEnum.TopView, c3.ChartArea.View.View3D)
                 Assert.Equal({41, 41, 765, 450, 0}, {gitter.RowCount, gitter.ColumnCount, CInt(gitter(20, 20)), CInt(gitter(19, 20)), CInt(gitter(17, 20))})
                 Assert.Equal(New Rectangle(240, 6, 640, 480), c3.Bounds)
                 CType(Ctl(f, "CheckBox_Sternanalyse"), CheckBox).Checked = False
                 Rufe(f, "Timer2_Tick", Nothing, EventArgs.Empty)
                 Assert.False(c3.Visible)
             End Sub)
    End Sub

    <Fact> Public Sub Geraet_und_Kameraeinstellung()
        Lauf(Sub()
                 Bilder(0, P(300, 240))
                 Dim f = Starten()
                 Assert.False(File.Exists("device.xml"))
                 CType(Ctl(f, "Device_Btn"), Button).PerformClick()
                 Assert.True(File.Exists("device.xml"))
                 File.Delete("device.xml")
                 CType(Ctl(f, "CamSetup"), Button).PerformClick()
                 Assert.True(File.Exists("device.xml"))
             End Sub)
        ' Der nächste Start lädt das Gerät aus device.xml (hier mit 7 Bildpuffern gespeichert)
        Lauf(Sub()
                 Assert.Contains("DMx 31AU03.AS", File.ReadAllText("device.xml"))
                 File.WriteAllText("device.xml", File.ReadAllText("device.xml").Replace("ringbuffersize=""4""", "ringbuffersize=""7"""))
                 Dim f = Starten()
                 Assert.True(Feld(f, "IcImagingControl1").DeviceValid)
                 Assert.Equal(7, Feld(f, "IcImagingControl1").ImageRingBufferSize)
             End Sub, weiter:=True)
    End Sub

    <Fact> Public Sub ProgrammInfo_und_Einstellungen()
        Lauf(Sub()
                 Bilder(0, P(300, 240))
                 Dim f = Starten()
                 Dialoge.Clear()
                 CType(Ctl(f, "ProgrammInfo"), Button).PerformClick()
                 Assert.Equal({"WCSInfo: WCS - Programm-Info"}, Dialoge)
                 Dim gezeigt As Decimal
                 Antwort = Function(fo)
                               gezeigt = Feld(fo, "Num_Timing").Value
                               Feld(fo, "Num_Timing").Value = 1000
                               Feld(fo, "Num_FaktorX").Value = 2.5D
                               Feld(fo, "Num_FaktorY").Value = 3
                               Feld(fo, "CheckBox_ArcSec").Checked = True
                               Feld(fo, "CheckBox_InvertDEC").Checked = True
                               Feld(fo, "btnSpeichern").PerformClick()
                               Return True
                           End Function
                 CType(Ctl(f, "Button_Config"), Button).PerformClick()
                 Assert.Equal(450D, gezeigt)
                 StartKnopf(f)
                 Assert.Equal({1000, 2.5, 3.0, 1, -1}, {Feld(f, "Timing"), Feld(f, "ArcSecFaktorX"), Feld(f, "ArcSecFaktorY"), Feld(f, "InvertRA"), Feld(f, "InvertDEC")})
             End Sub)
    End Sub

End Class
