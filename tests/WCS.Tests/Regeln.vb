Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Xunit

' Die Regeln, auf denen die Bedienung ruht.
Public Class Regeln

    Private Shared Function P(ByVal x As Integer, ByVal y As Integer) As Point
        Return New Point(x, y)
    End Function

    <Fact> Public Sub Koordinatenparser_und_StrPos()
        Lauf(Sub()
                 Dim f As New WCS.Form1
                 Assert.Equal(48.117778, f.Koordinatenparser("48° 07' 04"""), 5)
                 Assert.Equal(48.125, f.Koordinatenparser("48° 07,5'"), 6)
                 Assert.Equal(48.25, f.Koordinatenparser("48,25"), 6)
                 Assert.Equal(-5.5, f.Koordinatenparser("-5° 30' 00"""), 6)
                 Assert.Equal(-0.5, f.Koordinatenparser("-0° 30,0'"), 6)
                 Assert.Empty(Dialoge)
                 Assert.Equal(0.0, f.Koordinatenparser("48°30"))
                 Assert.Single(Dialoge)
                 ' erstes Vorkommen; Index 0 gilt als "nicht gefunden"
                 Assert.Equal({2S, 1S, 0S, 0S}, {f.StrPos("48°", "°"c), f.StrPos("a'b'", "'"c), f.StrPos("°5", "°"c), f.StrPos("48", "°"c)})
             End Sub)
    End Sub

    <Fact> Public Sub FindCenter_Schwelle_Rahmen_und_hellster_Punkt()
        Lauf(Sub()
                 Using b = Sternbild(300, 240)
                     b.SetPixel(308, 240, Color.FromArgb(27, 27, 27)) ' 81 > 0 + 80: Stern
                     b.SetPixel(292, 240, Color.FromArgb(26, 26, 26)) ' 78: Hintergrund
                     b.SetPixel(305, 238, Color.White)                ' gleich hell wie der Kern, früher im Suchlauf
                     b.Save(Path.Combine(Ordner, "bilder", "000.png"))
                 End Using
                 Bilder(1, P(-10, -10))
                 Dim f = Starten()
                 StartKnopf(f)
                 Bild(f)
                 Klick(f, 300, 240)
                 Assert.Contains("Star [x/y]: 303/240 (10px x 4px)", Txt(f, "Status"))
                 Assert.Equal({305, 238}, {Feld(f, "HM_X"), Feld(f, "HM_Y")})
                 ' Kein Pixel über der Schwelle: der hellste Punkt bleibt vom letzten Bild
                 Bild(f, 1)
                 Assert.Equal({305, 238}, {Feld(f, "HM_X"), Feld(f, "HM_Y")})
                 Assert.Contains("(-999px x -999px)", Txt(f, "Status"))
             End Sub)
    End Sub

    <Fact> Public Sub Korrekturmittel_aus_fuenf_Werten()
        Lauf(Sub()
                 Bilder(0, P(300, 240), P(300, 240), P(300, 240), P(300, 240), P(300, 240), P(300, 239))
                 Dim f = Starten()
                 StartKnopf(f)
                 Bild(f)
                 Klick(f, 300, 240)
                 For s = 1 To 4
                     Bild(f, s)
                 Next
                 ' je Bild 228,6 * 1 / 0,6 = 381; fehlende Werte zählen als 0
                 Dim mittel As New List(Of Integer)
                 For i = 1 To 6
                     Bild(f, 36)
                     mittel.Add(Feld(f, "Korr_Mittelwert"))
                 Next
                 Assert.Equal({76, 152, 229, 305, 381, 381}, mittel)
             End Sub)
    End Sub

    <Fact> Public Sub Korrekturformel_Polhoehe_und_RA()
        Lauf(Sub()
                 Bilder(0, P(300, 240), P(300, 235))
                 Dim f = Starten()
                 StartKnopf(f)
                 Bild(f)
                 Klick(f, 300, 240)
                 ' Polhöhe: 228,6 * 5 / 2 = 571,5 -> 572
                 Bild(f, 120)
                 Assert.Matches("ddA: 572\s+MW5: 114$", Txt(f, "Status"))
                 ' RA: 228,6 * sin(Breite - DEC) / cos(Breite) * 5 / 2
                 CType(Ctl(f, "RadioButton_RA"), RadioButton).Checked = True
                 Ctl(f, "TextBox_Breitengrad").Text = "48"
                 Dim ddA As New List(Of String)
                 For Each dec In {"0", "20° 00' 00""", "-5° 30' 00"""}
                     Ctl(f, "TextBox_DEC_Stern").Text = dec
                     Bild(f, 120)
                     ddA.Add(System.Text.RegularExpressions.Regex.Match(Txt(f, "Status"), "ddA: (-?\d+)").Groups(1).Value)
                 Next
                 Assert.Equal({"635", "401", "687"}, ddA)
             End Sub)
    End Sub

    <Fact> Public Sub Markergrenzen()
        Lauf(Sub()
                 Bilder(0, P(300, 240), P(300, 225), P(300, 240), P(300, 255))
                 Dim f = Starten()
                 StartKnopf(f)
                 Bild(f)
                 Klick(f, 300, 240)
                 ' Korrekturkreis: Spalte auf 0..635 begrenzt (Linien bei Spalte -3/+3)
                 Bild(f, 25)
                 Assert.Equal(Color.DimGray.ToArgb(), Pixel(f, 3, 5).ToArgb())
                 Bild(f, 25)
                 Bild(f, 25)
                 Assert.Equal(Color.DimGray.ToArgb(), Pixel(f, 632, 5).ToArgb())
                 ' Korrekturmarken: RA höchstens ±600 (320 ± 300), Polhöhe höchstens ±420 (240 ± 210)
                 Setze(f, "Korr_Mittelwert", 5000)
                 Setze(f, "Korrekturmodus", True)
                 CType(Ctl(f, "RadioButton_RA"), RadioButton).Checked = True
                 Bild(f)
                 Assert.Equal(Color.Green.ToArgb(), Pixel(f, 20, 230).ToArgb())
                 Assert.Equal(Color.Red.ToArgb(), Pixel(f, 620, 230).ToArgb())
                 CType(Ctl(f, "RadioButton_RA"), RadioButton).Checked = False
                 Bild(f)
                 Assert.Equal(Color.Green.ToArgb(), Pixel(f, 330, 450).ToArgb())
                 Assert.Equal(Color.Red.ToArgb(), Pixel(f, 330, 30).ToArgb())
             End Sub)
    End Sub

    <Fact> Public Sub RotateX_RotateY_um_die_Bildmitte()
        Lauf(Sub()
                 Dim f As New WCS.Form1
                 Dim r = Function(x As Integer, y As Integer) New Point(f.RotateX(x, y), f.RotateY(x, y))
                 Assert.Equal({P(220, 240), P(400, 300)}, {r(220, 240), r(400, 300)})
                 Setze(f, "CamAlpha", Math.PI / 2)
                 Assert.Equal({P(320, 340), P(320, 140), P(220, 240)}, {r(420, 240), r(220, 240), r(320, 340)})
                 Setze(f, "CamAlpha", 0.0997)
                 Assert.Equal({P(420, 250), P(220, 230)}, {r(420, 240), r(220, 240)})
             End Sub)
    End Sub

    <Fact> Public Sub Testzeit_Tagesbereiche()
        Dim meldung = "MessageBoxForm: "
        Dim abgelaufen = {meldung & "The trial period has expired. Please register WCS.", "frmRegistrierung: WCS - Registrierung"}
        For Each fall In {New With {.Tage = 22.0, .Erwartet = {meldung & "This trial version can be used for 8 more days."}},
                          New With {.Tage = 23.0, .Erwartet = {meldung & "Trial version: only 7 days left. Please register WCS.", abgelaufen(1)}},
                          New With {.Tage = 30.0, .Erwartet = abgelaufen},
                          New With {.Tage = -2.0, .Erwartet = abgelaufen}}
            Lauf(Sub()
                     Bilder(0, P(300, 240))
                     Dim f = Starten()
                     Assert.Equal(fall.Erwartet, Dialoge)
                     Dim aus = fall.Erwartet Is abgelaufen
                     Assert.Equal(Not aus, f.Visible)
                     Assert.Equal(If(aus, "x", Nothing), Schluessel("cwreg2").GetValue("tlt"))
                 End Sub, tage:=fall.Tage)
        Next
        ' tlt = "x": der nächste Start meldet sofort den Ablauf und endet
        Lauf(Sub()
                 Dim f = Starten()
                 Assert.Equal(abgelaufen, Dialoge)
                 Assert.False(f.Visible)
             End Sub, weiter:=True)
    End Sub

End Class
