' Implements the main window of a star-drift measuring tool. A timer grabs camera frames and
' locates the brightest spot in a 41×41-pixel window around the last star position. Its offset
' from a reference origin is logged per elapsed second, charted, and turned into a correction
' value drawn as overlay markers. The Start button reads settings from the WCS registry key and
' starts Timer1; each tick calls GetNewImage, which stores the frame in bmpScreen and passes it to
' FindCenter once a mouse click has fixed a first star position, or to KorrekturAnzeige after the
' correction button is pressed. A calibration mode uses two clicked star positions, at the left
' and right frame edges, to derive the camera rotation that RotateX, RotateY and KorrekturAnzeige
' apply. All stages share state through form fields (origin, last position, moving-average
' buffers, mode flags), and Stop resets them so the next run builds a fresh origin.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Text
Imports System.ComponentModel
Imports System.Threading
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports C1.Win.C1Chart


Public Class Form1
  Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Mirrors the Win32 BITMAPINFOHEADER layout field for field; the order and the Integer/Short
    ''' widths must stay as they are for the structure to marshal into the native header.
    ''' </summary>
    Structure BITMAPINFOHEADER
        Public biSize As Integer
        Public biWidth As Integer
        Public biHeight As Integer
        Public biPlanes As Short
        Public biBitCount As Short
        Public biCompression As Integer
        Public biSizeImage As Integer
        Public biXPelsPerMeter As Integer
        Public biYPelsPerMeter As Integer
        Public biClrUsed As Integer
        Public biClrImportant As Integer
    End Structure
    ''' <summary>
    ''' Pairs the header with a colour table for the SendMessageAsBitMap declaration below.
    ''' </summary>
    Structure BITMAPINFO
        Public bmiHeader As BITMAPINFOHEADER
        Public bmiColors() As Integer
    End Structure


    ' Windows der WebCam als Bitmap-Control setzen
    Public Declare Function SendMessageAsBitMap Lib "user32" Alias "SendMessageA" ( _
        ByVal hWnd As Integer, _
        ByVal wMsg As Integer, _
        ByVal wParam As Integer, _
        ByRef lParam As BITMAPINFO) As Integer


    ''' <summary>
    ''' ANSI SendMessage declared a second time with an Object lParam; the AsAny attribute lets the
    ''' marshaller pass strings, numbers or structures through the same declaration.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" ( _
        ByVal hwnd As Integer, _
        ByVal wMsg As Integer, _
        ByVal wParam As Integer, _
        <MarshalAs(UnmanagedType.AsAny)> ByVal lParam As Object) As Integer

    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, _
                                                       ByVal hWndInsertAfter As Integer, _
                                                       ByVal x As Integer, _
                                                       ByVal y As Integer, _
                                                       ByVal cx As Integer, _
                                                       ByVal cy As Integer, _
                                                       ByVal wFlags As Integer) As Integer

    Public Declare Function DestroyWindow Lib "user32" (ByVal hndw As Integer) As Boolean

#Region " Vom Windows Form Designer generierter Code "

    ''' <summary>
    ''' Windows Forms expects its UI thread to run in a single-threaded apartment, which this
    ''' attribute sets up for the entry point.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

    Dim iDevice As Integer = 0

    Dim Ursprung_X As Integer         ' aktueller Fokus-Punkt X
    Dim Ursprung_Y As Integer         ' aktueller Fokus-Punkt Y
    Dim Last_X As Integer             ' Letzter Fokus-Punkt_X
    Dim Last_Y As Integer             ' Letzter Fokus-Punkt_Y
    Dim Diff_X As Integer         ' Differenz des aktuellen Fokus_X zum aktuellen Messpunkt
    Dim Diff_Y As Integer         ' Differenz des aktuellen Fokus_Y zum aktuellen Messpunkt
    Dim Korr_Wert(5) As Integer   ' Differenzwert X-Achse (Farbzeile Analysefenster)
    Dim Korr_Mittelwert As Integer

    Dim MP_X(5) As Integer        ' Array für Messwerte X
    Dim MP_Y(5) As Integer        ' Array für Messwerte Y
    Dim MP_X_Mittelwert As Integer
    Dim MP_Y_Mittelwert As Integer

    Dim Messwerte_XY As Integer       ' Anzahl der Messwerte für Messpunkte
    Dim Helligkeit_Max As Integer     ' maximale Helligkeit des Sternes
    Dim HM_X As Integer       ' Pixel-Position des hellsten Punktes X
    Dim HM_Y As Integer   ' Pixel-Position des hellsten Punktes y
    ''' <summary>
    ''' Brightness sums (R+G+B, range 0..765) of the last 41×41 scan window, filled by FindCenter
    ''' with the x offset as first index and read by Timer2_Tick for the 3D chart.
    ''' </summary>
    Dim Lum(40, 40) As Integer

    ''' <summary>
    ''' All six series arrays have 1501 slots and are indexed by whole elapsed seconds, so a run is
    ''' recorded for at most 1499 seconds, and frames falling in the same second overwrite each
    ''' other.
    ''' </summary>
    Dim dx(1500) As Integer       ' Differenzwert X-Achse über die Zeit
    Dim dy(1500) As Integer       ' Differenzwert Y-Achse über die Zeit
    Dim dt(1500) As Integer       ' Messzeitpunkt über die Zeit
    ''' <summary>
    ''' Per-second Diff_Y minus Diff_X in raw pixels, plotted as the second chart series.
    ''' </summary>
    Dim dy2(1500) As Integer
    ''' <summary>
    ''' Raw pixel offsets per elapsed second, used to redraw the gold path trail every 10 seconds.
    ''' </summary>
    Dim dpx(1500) As Integer
    Dim dpy(1500) As Integer

    ''' <summary>
    ''' Registriert holds the registration check result; tlt is set when the registry already
    ''' carries the expired-trial marker.
    ''' </summary>
    Dim Registriert As Boolean
    Dim tlt As Boolean

    Dim SprachText() As String = Enumerable.Repeat("", 101).ToArray() ' Array für die Bedienungstexte ("" statt Nothing: AppendText(Nothing) wirft unter Mono)
    Dim ErrorSprachFile As Boolean = False

    Dim Timing As Integer = 400       ' Bildwiederholfrequenz TimeThread

    Dim ArcSec As Boolean = False        ' Skalierung auf 1 pixel = 1" (Bogensekunde) wenn True
    ''' <summary>
    ''' Multipliers applied to pixel offsets before display and charting; Start resets both to 1 and
    ''' loads the stored values only when the ArcSec registry flag is set.
    ''' </summary>
    Dim ArcSecFaktorX As Double = 1
    Dim ArcSecFaktorY As Double = 1

    ''' <summary>
    ''' Sign factors of +1 or -1 read from the registry; multiplying a correction by them decides on
    ''' which side the green and red markers go and which direction hint appears.
    ''' </summary>
    Dim InvertRA As Integer = 1
    Dim InvertDEC As Integer = 1

    ''' <summary>
    ''' 0 = normal measuring, 1 = waiting for a clicked star in the left strip, 2 = waiting for one
    ''' in the right strip; 3 is set only momentarily before the step returns to 0.
    ''' </summary>
    Dim CalibrationStep As Integer = 0
    Dim CalX1 As Integer
    Dim CalY1 As Integer
    Dim CalX2 As Integer
    Dim CalY2 As Integer
    ''' <summary>
    ''' Brightest-pixel position written by FindCenter while calibrating; GetNewImage copies it into
    ''' CalX1/CalY1 or CalX2/CalY2 and clears it when a step is accepted.
    ''' </summary>
    Dim CalX As Integer
    Dim CalY As Integer

    ''' <summary>
    ''' Cosine of the calibrated camera angle (horizontal separation over distance of the two
    ''' calibration points); KorrekturAnzeige divides the averaged correction by it, and it stays 1
    ''' until a calibration completes.
    ''' </summary>
    Dim RotationFaktor As Double = 1
    Dim TanTheta As Double = 1
    ''' <summary>
    ''' Camera rotation in radians from calibration, added to every point's angle in
    ''' RotateX/RotateY; 0 leaves the overlay unrotated.
    ''' </summary>
    Dim CamAlpha As Double
    ''' <summary>
    ''' Frame size assumed by all overlay geometry; several bounds elsewhere (599, 439, 635 and the
    ''' 40-pixel grid loops) are written for this 640×480 size.
    ''' </summary>
    Dim CamResX As Integer = 640
    Dim CamResY As Integer = 480

    ''' <summary>
    ''' Latest camera frame, replaced on each GetNewImage tick; FindCenter and KorrekturAnzeige draw
    ''' only on copies of it.
    ''' </summary>
    Dim bmpScreen As Bitmap
    Dim StartZeit As DateTime
    ''' <summary>
    ''' Last unsmoothed correction from FindCenter; Bedienungshinweis uses it to tell how many full
    ''' display ranges the correction spans.
    ''' </summary>
    Dim Delta As Integer
    Dim MesszeitSekunden As Double = 0.00001
    ''' <summary>
    ''' Set by the correction button; while True each tick draws the correction markers instead of
    ''' tracking, and mouse clicks are ignored.
    ''' </summary>
    Dim Korrekturmodus As Boolean = False
    ''' <summary>
    ''' Becomes True once FindCenter locks on a star away from the window edge; it blocks mouse
    ''' re-selection and the raw-frame preview until Stop.
    ''' </summary>
    Dim Tracking As Boolean = False

    Dim WebCamError As Boolean = False

    ''' <summary>
    ''' Writable handle to the WCS settings key under the local-machine Software key, shared by
    ''' Load, Start and the latitude box.
    ''' </summary>
    Public reg_WCS_Config As RegistryKey

    Dim Err_BildBereich As Boolean = False
    ''' <summary>
    ''' Imaging marks that capture or calibration was started; ImageProcessing is the latch that
    ''' makes GetNewImage skip a tick while the previous one is still running.
    ''' </summary>
    Dim Imaging As Boolean = False
    Dim ImageProcessing As Boolean = False


#Region " Sonstiges "

    ''' <summary>
    ''' Startup sequence: restore the camera from device.xml or ask for one, load the language
    ''' texts, run the registration/trial check, then copy stored settings from the registry into
    ''' fields and controls, writing defaults when that fails. The order matters because the trial
    ''' messages use SprachText, which only LadeSprachFile fills.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A missing or unreadable device.xml is ignored; the DeviceValid test below covers the
        ' case where no camera was restored.
        Try
            With Me.IcImagingControl1
                .LoadDeviceStateFromFile("device.xml", True)
            End With
        Catch
        End Try

        ' Gives the user one chance to pick a device; leaving the dialog without a valid choice
        ' ends the program.
        If Not Me.IcImagingControl1.DeviceValid Then
            Me.IcImagingControl1.ShowDeviceSettingsDialog()
            If Not Me.IcImagingControl1.DeviceValid Then
                System.Windows.Forms.MessageBox.Show("No device was selected. Program Exit.", "WCS")
                Me.Close()
                Exit Sub
            End If
        End If

        Dim Reg4 As Microsoft.Win32.RegistryKey

        LadeSprachFile()
        ' ErrorSprachFile is set only when no language file could be read and German was declined.
        If ErrorSprachFile Then Me.Close()
        Me.btnStop.Enabled = False
        Bedienungshinweis("Start")

        Dim isoDatum As String = DateTime.Now.ToString("yyyyMMdd")

        Dim RC As New RegistriertCheck

        ' A False result leads into the trial-period checks below.
        Registriert = RC.CalcCode
        If Registriert = False Then
            Reg4 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\\\cwreg2", True)
            Dim frm As New frmRegistrierung()
            Dim RegTest As String

            ' A stored "x" under tlt marks an expired trial: the user is told, shown the
            ' registration form once, and tlt stays True so the end of Load exits if still
            ' unregistered.
            RegTest = Reg4.GetValue("tlt")
            If RegTest = "x" Then ' ist tlt = "x" dann ist das Programm bereits einmal abgelaufen
                tlt = True
                MsgBox(SprachText(64), 16) ' Registrierung hat abgelaufen
                frm.ShowDialog()
                Registriert = RC.CalcCode
            End If


            If tlt = False Then

                Dim Reg6 As Long = CType(Reg4.GetValue("IK1"), Long)
                ' IK1 holds a UTC tick count; ticks / 10^7 / 3600 / 24 gives days elapsed, so
                ' iTage is days left of a 30-day period. Example: IK1 set 10 days ago gives 30 -
                ' 10 = 20, which only informs; 3 days left shows a warning plus the registration
                ' form; 0 or less, or more than 30, is treated as expired.
                Dim iTage As Integer = 30 - CInt((DateTime.UtcNow.Ticks - Reg6) / 10000000 / 60 / 60 / 24)
                If iTage > 7 And iTage < 31 Then
                    MsgBox(SprachText(59) & " " & iTage & " " & SprachText(60), 64)
                ElseIf iTage <= 7 And iTage > 0 Then
                    MsgBox(SprachText(65) & " " & iTage & " " & SprachText(66), 64)
                    frm.ShowDialog()
                    Registriert = RC.CalcCode
                Else
                    MsgBox(SprachText(64), 16) ' Registrierung hat abgelaufen
                    frm.ShowDialog()
                    Registriert = RC.CalcCode
                    ' Only an expired trial that still fails the check writes the tlt marker, so
                    ' later starts go straight to the expired branch above.
                    If Registriert = False Then
                        Reg4.SetValue("tlt", "x")
                        Me.Close()
                    End If
                End If
            End If
        End If

        ' Starteinstellungen aus der Registry in die Formular-Felder übertragen
        reg_WCS_Config = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\\\WCS", True)
        ' Any failing read, for instance when the key is missing and the handle is Nothing, drops
        ' into the Catch, which creates the key and writes defaults; fields assigned before the
        ' failure keep their values.
        Try
            TextBox_Breitengrad.Text = reg_WCS_Config.GetValue("Breitengrad")
            ArcSecFaktorX = reg_WCS_Config.GetValue("ArcSecFaktorX")
            ArcSecFaktorY = reg_WCS_Config.GetValue("ArcSecFaktorY")
            InvertRA = reg_WCS_Config.GetValue("InvertRA")
            InvertDEC = reg_WCS_Config.GetValue("InvertDEC")
            ArcSec = reg_WCS_Config.GetValue("ArcSec")
        Catch ex As Exception
            ' Defaults: a latitude text in the degree/minute/second form Koordinatenparser
            ' accepts, scale factors 1, no inversion, and a 450 ms analysis interval stored as
            ' text for the CInt in Start.
            reg_WCS_Config = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)
            reg_WCS_Config.CreateSubKey("WCS")
            reg_WCS_Config = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\\\WCS", True)
            reg_WCS_Config.SetValue("Breitengrad", "48° 07' 04""")
            reg_WCS_Config.SetValue("ArcSecFaktorX", 1.0)
            reg_WCS_Config.SetValue("ArcSecFaktorY", 1.0)
            reg_WCS_Config.SetValue("InvertRA", 1)
            reg_WCS_Config.SetValue("InvertDEC", 1)
            reg_WCS_Config.SetValue("Timing", "450")
            reg_WCS_Config.SetValue("ArcSec", False)
            reg_WCS_Config.SetValue("TouCam", True)
            reg_WCS_Config.SetValue("Nordstern", True)
            reg_WCS_Config.SetValue("Suedstern", False)
            reg_WCS_Config.SetValue("Oststern", True)
            reg_WCS_Config.SetValue("Weststern", False)
            reg_WCS_Config.SetValue("nicht_invertieren", True)
            reg_WCS_Config.SetValue("invertieren", False)
            ArcSec = False
        End Try

        ' tlt is only True when the stored marker was found; exiting here covers the case where
        ' the registration form shown above did not succeed.
        If tlt And Registriert = False Then
            Application.Exit()
        End If

    End Sub

    ''' <summary>
    ''' Fills SprachText from Language.txt next to the executable and then labels the controls with
    ''' it. The file is read as pairs: a line ":N" names the slot and the following line is its
    ''' text; other lines are skipped, and slots never named keep their empty default.
    ''' </summary>
    Private Sub LadeSprachFile()

        ' Sprachfile in Array SprachText einlesen:
        Dim SprachFile As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\Language.txt"

        Try
            ' Encoding.Default reads the file in the system ANSI code page, so special characters
            ' in the texts must be saved in that encoding.
            Using objReader As New StreamReader(SprachFile, Encoding.Default)
                Dim sLine As String
                Dim sLine2 As String

                ' Peek returns -1 at end of stream, which ends the loop.
                Do While objReader.Peek() >= 1
                    sLine = objReader.ReadLine()
                    If sLine <> "" Then
                        If sLine.Substring(0, 1) = ":" Then
                            sLine2 = sLine.Substring(1)
                            ' A slot number that is not numeric or lies outside 0..100 throws,
                            ' which skips every caption assignment below and lands in the Catch.
                            SprachText(CInt(sLine2)) = objReader.ReadLine()
                        End If
                    End If
                Loop
            End Using

            ' Captions are assigned only after the whole file parsed; when the Catch runs instead,
            ' the controls keep their designer texts.
            Me.GroupBox1.Text = Me.SprachText(1)
            Me.Label1.Text = Me.SprachText(2)
            Me.RadioButton_Polhöhe.Text = Me.SprachText(3)
            Me.RadioButton_RA.Text = Me.SprachText(4)
            Me.GroupBox2.Text = Me.SprachText(5)
            Me.Label4.Text = Me.SprachText(6)
            Me.btnStart.Text = Me.SprachText(8)
            Me.btnStop.Text = Me.SprachText(9)
            Me.GroupBox4.Text = SprachText(10)
            Me.btnKorrektur.Text = Me.SprachText(11)
            Me.ProgrammInfo.Text = Me.SprachText(12)
            Me.CheckBox_JF.Text = Me.SprachText(40)
            Me.GroupBox6.Text = Me.SprachText(41) & ":"
            Me.CheckBox_Sternanalyse.Text = Me.SprachText(42)
            Me.Checkbox_FS.Text = Me.SprachText(43)
            Me.CheckBox_Genauigkeit.Text = Me.SprachText(44)
            Me.CheckBox_Pfad.Text = Me.SprachText(67)
            Me.CheckBox_invert.Text = Me.SprachText(81)

        Catch ex As Exception
            Dim resultMB As MsgBoxResult
            resultMB = MsgBox("No languagefile found. Be sure you have Language.txt in the same directory than WCS.exe!" & vbNewLine & SprachFile & vbNewLine & vbNewLine & "Use program in German?", 4)

            ' Answering Yes continues with the designer captions and empty SprachText entries; any
            ' other answer sets ErrorSprachFile so Form1_Load closes the form.
            If resultMB <> MsgBoxResult.Yes Then
                ErrorSprachFile = True
            End If
        End Try

        ' Sprachfile ausgelesen

    End Sub

#End Region

    ''' <summary>
    ''' Only toggles the Start/Stop buttons and clears WebCamError; live capture itself is started
    ''' by the Start handler.
    ''' </summary>
    Private Sub OpenPreviewWindow()
        ' Vorschaufeneser für Kamera-Foto anziegen

        Me.btnStop.Enabled = True
        Me.btnStart.Enabled = False
        WebCamError = False
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenPreviewWindow()
    End Sub

    Private Sub ClosePreviewWindow()

        ' Vorschaufeneser für Kamera-Foto schließen
        ' Ist überholt, wenn bereits eine andere Anwendung die Kamera laufen hatte!

    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ClosePreviewWindow()
        IcImagingControl1.LiveStop()
        Me.btnStart.Enabled = True
        Me.btnStop.Enabled = False
        Me.TextBox_Breitengrad.Enabled = True
        Me.TextBox_DEC_Stern.Enabled = True

    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If Me.btnStop.Enabled = True Then
            ClosePreviewWindow()
        End If

    End Sub


    ''' <summary>
    ''' Converts a latitude or declination text to decimal degrees. The positions of °, ', comma and
    ''' double quote choose one of three forms: degrees-minutes-seconds, degrees with decimal
    ''' minutes, or a plain number. On a parse error a message is shown and the function returns 0.
    ''' </summary>
    Public Function Koordinatenparser(ByVal koordinaten As String) As Double

        ' Punkt-Trennzeichen . wird in Komma umgewandelt
        ' Eingabeformat 48°00.00,00 (Grad / Monuten . Sekunden)

        Dim Grad As Double
        Dim Min As Double
        Dim Sek As Double
        Dim sp1, sp2, sp3, sp4 As Short
        Dim Bogenmaß As Double

        ' StrPos gives the first index of each marker, or 0 when it is absent.
        sp1 = StrPos(koordinaten, "°")
        sp2 = StrPos(koordinaten, "'")
        sp3 = StrPos(koordinaten, ",")
        sp4 = StrPos(koordinaten, """")

        Try
            ' Worked example "48° 07' 04"": ° at 2, ' at 6, the quote at 10; degrees "48", minutes
            ' " 07", seconds " 04", so 7 + 4/60 = 7.0667 minutes and 48 + 7.0667/60 ≈ 48.1178°.
            If sp1 > 0 And sp2 > 0 And sp4 > 0 Then
                Grad = CDbl(koordinaten.Substring(0, sp1))
                Min = CDbl(koordinaten.Substring(sp1 + 1, sp2 - sp1 - 1))
                Sek = CDbl(koordinaten.Substring(sp2 + 1, sp4 - sp2 - 1))
                Min += (Sek / 60)
                Bogenmaß = Grad + (Min / 60)
            ElseIf sp1 > 0 And sp3 > 0 And sp2 > 0 Then
                Grad = CDbl(koordinaten.Substring(0, sp1))
                Min = CDbl(koordinaten.Substring(sp1 + 1, sp2 - sp1 - 1))
                Bogenmaß = Grad + (Min / 60)
            Else
                ' Without the markers of the two forms above, the whole text must convert as one
                ' number; otherwise the Catch reports the format.
                Bogenmaß = CDbl(koordinaten)
            End If
            ' With a leading minus the minutes are subtracted instead of added, e.g. "-30° 30'
            ' 00"" gives -30 - 30/60 = -30.5.
            If sp1 > 0 And koordinaten.Trim().StartsWith("-") Then Bogenmaß = Grad - (Min / 60) ' südliche Werte: Minuten abziehen

        Catch ex As Exception
            MsgBox("Wrong Dataformat! -> " & koordinaten & vbNewLine & "use either gg° mm' ss"""", gg° mm,mm' or gg,dd", 16)
            Exit Function
        End Try

        Return Bogenmaß

    End Function


    ''' <summary>
    ''' Returns the lowest index at which sch occurs in str, or 0 when it does not occur, so a match
    ''' at index 0 cannot be told apart from none. The loop runs from the end down to 0, so the last
    ''' assignment made is the first occurrence.
    ''' </summary>
    Public Function StrPos(ByVal str As String, ByVal sch As Char) As Short
        Dim zk As Char
        Dim i As Short ' Array-Index-Zähler
        StrPos = 0
        For i = str.Length To 0 Step -1
            zk = CType(str.Substring(i), Char)
            If zk = sch Then StrPos = i
        Next
    End Function

#Region " Timer1_Elapsed "

    ''' <summary>
    ''' Each tick of Timer1 processes one frame; Start sets the interval from the Timing setting,
    ''' and the first star lock changes it to 1000 ms.
    ''' </summary>
    Private Sub Timer1_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        GetNewImage()
    End Sub

#End Region

#Region " Fadenkreuzjustage "

    ''' <summary>
    ''' Grabs a fresh snapshot and shows it with a brown 40-pixel alignment grid and a double orange
    ''' crosshair through the frame center. If the snapshot fails, the grid is drawn on the copy of
    ''' the last bmpScreen frame instead.
    ''' </summary>
    Private Sub FadenkreuzJustage()

        Dim Hilfslinie As Short

        ' bmpScreen is only filled once capture runs, so the routine returns until Imaging is set.
        If Not Imaging Then Exit Sub
        Dim bmpScreen2 As New Bitmap(bmpScreen)

        Try
            ' Take a snapshot. 
            With Me.IcImagingControl1
                .MemorySnapImage()

                ' Get a bitmap from the ActiveMemoryBuffer to display it in a PictureBox component. 
                bmpScreen2 = .ImageActiveBuffer.Bitmap
            End With

        Catch
        End Try
        Dim g As Graphics = Graphics.FromImage(bmpScreen2)
        ' Horizontal lines at y = 20, 60, ... 460 and vertical lines at x = 20, 60, ... 620.
        For Hilfslinie = 20 To 470 Step 40
            If Hilfslinie <> CInt(CamResY / 2) Then
                g.DrawLine(New Pen(Color.Brown), 0, Hilfslinie, CamResX, Hilfslinie)
            End If
        Next
        For Hilfslinie = 20 To 630 Step 40
            If Hilfslinie <> CamResX / 2 Then
                g.DrawLine(New Pen(Color.Brown), Hilfslinie, 0, Hilfslinie, CamResY)
            End If
        Next
        g.DrawLine(New Pen(Color.DarkOrange), CInt(CamResX / 2 - 3), 0, CInt(CamResX / 2 - 3), CamResY)
        g.DrawLine(New Pen(Color.DarkOrange), CInt(CamResX / 2 + 3), 0, CInt(CamResX / 2 + 3), CamResY)
        g.DrawLine(New Pen(Color.DarkOrange), 0, CInt(CamResY / 2) - 3, CamResX, CInt(CamResY / 2) - 3)
        g.DrawLine(New Pen(Color.DarkOrange), 0, CInt(CamResY / 2) + 3, CamResX, CInt(CamResY / 2) + 3)

        ' The PictureBox gets a clone, so disposing the working bitmap does not affect the
        ' display.
        Me.Analysefenster.Image = bmpScreen2.Clone
        g.Dispose()
        bmpScreen2.Dispose()

    End Sub

#End Region

#Region " Maus-Click Fadenkreuz-Center festlegen "

    ''' <summary>
    ''' Lets the user pick the star to track by clicking it in the preview; ignored while tracking,
    ''' while correcting or after a camera error.
    ''' </summary>
    Private Sub Analysefenster_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Analysefenster.MouseDown

        Dim MouseDownX As Integer
        Dim MouseDownY As Integer

        If Korrekturmodus = False And Tracking = False And WebCamError = False Then
            ' Shifting by 20 makes the click the middle of FindCenter's 40-pixel scan window;
            ' clicks within 20 pixels of the left or top edge leave 0, which FindCenter replaces
            ' with the frame center.
            If e.X > 20 Then MouseDownX = e.X - 20
            If e.Y > 20 Then MouseDownY = e.Y - 20
            ' Clearing the origin makes the next analysis adopt the found star position as the new
            ' reference.
            Ursprung_X = 0
            Ursprung_Y = 0
            FindCenter(MouseDownX, MouseDownY)
        End If

    End Sub

#End Region

#Region " Find Center (Maus-Click oder Timer) "

    ''' <summary>
    ''' Scans a 41×41 window starting at (Start_X, Start_Y), finds the star's bounding box and
    ''' brightest pixel, then either stores the position for calibration or updates origin, drift,
    ''' charts and the correction overlay. It is called from mouse clicks and, once a star is
    ''' locked, from GetNewImage on every tick with the last position minus 20.
    ''' </summary>
    Private Sub FindCenter(ByVal Start_X As Integer, ByVal Start_Y As Integer)

        If WebCamError Then MsgBox(SprachText(15), 16)
        If btnStart.Enabled Then MsgBox(SprachText(16), 64)
        ' btnStart still being enabled means no measurement was started, so there is no frame to
        ' analyse.
        If WebCamError Or btnStart.Enabled Then Exit Sub

        Dim drx As Integer        ' Ausdehnung des Sterns X-Achse
        Dim dry As Integer        ' Ausdehnung des Sterns y-Achse
        Dim Stern_X As Integer       ' Center-Pixel des Sterns X
        Dim Stern_Y As Integer       ' Center-Pixel des Sterns Y
        Dim Diff_Korr_Max As Integer   ' Berechnete Korrektur in Bogensekunden
        Dim HM_X1 As Integer      ' Sternrand links
        Dim HM_Y1 As Integer      ' Sternrand oben
        Dim HM_X2 As Integer      ' Sternrand rechts
        Dim HM_Y2 As Integer      ' Sternrand unten
        Dim Analyse_X As Byte     ' Bereich der Analyse X
        Dim Analyse_Y As Byte     ' Bereich der Analyse y

        Dim Diff1 As Integer      ' Helligkeitsdifferenz 
        Dim Helligkeit_Min As Integer
        Dim Color_t As Integer

        Dim x As Integer
        Dim y As Integer
        Dim pfad_Farbe As Boolean
        Dim pfad_Differenz As Short = 80
        Dim MW5 As Integer
        Dim g As Graphics

        pfad_Farbe = False
        Dim p_ArcSec As String = ""

        If ArcSec = True Then p_ArcSec = """"

        ' With the invert box checked, brightness is flipped (765 - sum) so a dark spot on a light
        ' background is found the same way as a star.
        If CheckBox_invert.CheckState Then pfad_Farbe = True

        Analyse_X = 40
        Analyse_Y = 40
        HM_X1 = 999
        HM_Y1 = 999
        HM_X2 = 0
        HM_Y2 = 0

        ' A zero coordinate on either axis means no usable start point; the window is then placed
        ' at the frame center (320, 240).
        If Start_X = 0 Or Start_Y = 0 Then
            Start_X = CInt(CamResX / 2)
            Start_Y = CInt(CamResY / 2)
        End If
        ' Analysis reads a copy, so GetNewImage can replace bmpScreen independently.
        Dim bmpScreen2 As New Bitmap(bmpScreen)

        ' The scan covers Start..Start+40 on both axes, so starts beyond 599 or 439 would read
        ' past the 640x480 frame. Err_BildBereich latches: after one warning, analysis is skipped
        ' until Stop clears it.
        If (Start_Y > 439 Or Start_Y < 0 Or Start_X > 599 Or Start_X < 0) And Err_BildBereich = False Then
            Err_BildBereich = True
            MsgBox(SprachText(18), 64)
        End If
        Diff1 = 0
        Helligkeit_Min = 1000


        If Err_BildBereich = False Then
            ' Both loops are inclusive, giving 41 samples per axis, which is why Lum is
            ' dimensioned (40, 40).
            For y = Start_Y To Start_Y + Analyse_Y
                For x = Start_X To Start_X + Analyse_X
                    Dim col2 As Color = bmpScreen2.GetPixel(x, y)

                    Color_t = CInt(col2.R) + col2.G + col2.B

                    If pfad_Farbe Then Color_t = 765 - Color_t
                    Lum(x - Start_X, y - Start_Y) = Color_t


                    ' Helligkeit_Min is a running minimum, so each pixel is compared with the
                    ' darkest value seen so far in scan order; a pixel counts as star when it
                    ' exceeds that by more than 80. Example: a background sum of 60 and a star
                    ' pixel of 400 gives 400 > 140, so the pixel widens the box.
                    If Helligkeit_Min > Color_t Then Helligkeit_Min = Color_t
                    If Color_t > Helligkeit_Min + pfad_Differenz Then

                        If x > HM_X2 Then HM_X2 = x
                        If y > HM_Y2 Then HM_Y2 = y

                        If x < HM_X1 Then HM_X1 = x
                        If y < HM_Y1 Then HM_Y1 = y

                        ' The star center is the middle of the bounding box of all above-threshold
                        ' pixels, e.g. a box spanning x 300..310 gives 305.
                        Stern_X = CInt((HM_X1 + HM_X2) / 2)
                        Stern_Y = CInt((HM_Y1 + HM_Y2) / 2)

                        ' Strictly greater keeps the first of equal maxima in scan order. If no
                        ' pixel passes the threshold, HM_X/HM_Y keep their values from the
                        ' previous call.
                        If Diff1 < Color_t Then
                            Helligkeit_Max = Color_t
                            HM_X = x
                            HM_Y = y

                            Diff1 = Helligkeit_Max
                        End If
                    End If

                Next
            Next
            ' In calibration the brightest pixel is only recorded for GetNewImage to evaluate;
            ' origin, drift and overlay are left untouched.
            If CalibrationStep > 0 Then
                CalX = HM_X
                CalY = HM_Y

                Stern_X = HM_X
                Stern_Y = HM_Y

                g = Graphics.FromImage(bmpScreen2)
                Me.Analysefenster.Image = bmpScreen2.Clone
                g.Dispose()
                bmpScreen2.Dispose()
                Exit Sub
            End If

            Diff_X = HM_X - Ursprung_X        ' aktuelle Abweichung der X-Achse in Pixel
            ' Y is reversed relative to X because image rows grow downward: a star moving up the
            ' screen gives a positive Diff_Y.
            Diff_Y = Ursprung_Y - HM_Y        ' aktuelle Abweichung der Y-Achse in Pixel

            Messwerte_XY += 1 ' Anzahl der Messwerte für einen Messpunkt
            ' For the first five measurements after Start a five-slot moving average is kept: the
            ' newest value goes into slot 5, every slot shifts down by one and slots 0..4 are
            ' summed. By the fifth call all five slots hold values from this run; e.g. 300, 302,
            ' 301, 299, 303 gives 1505 / 5 = 301.
            If Messwerte_XY < 6 Then
                Dim t1 As Short

                ' Messwert-Mittelwert X-Achse 
                MP_X(5) = HM_X
                MP_X_Mittelwert = 0
                For t1 = 0 To 4
                    MP_X(t1) = MP_X(t1 + 1)
                    MP_X_Mittelwert += MP_X(t1)
                Next

                MP_X_Mittelwert = CInt(MP_X_Mittelwert / 5)

                ' Messwert-Mittelwert y-Achse 
                MP_Y(5) = HM_Y
                MP_Y_Mittelwert = 0

                For t1 = 0 To 4
                    MP_Y(t1) = MP_Y(t1 + 1)
                    MP_Y_Mittelwert += MP_Y(t1)
                Next

                MP_Y_Mittelwert = CInt(MP_Y_Mittelwert / 5)
            End If
            ' The fifth measurement replaces the provisional origin (the first found position, set
            ' further down) with the five-sample mean.
            If Messwerte_XY = 5 Then
                ' Ursprungswerte festlegen
                Ursprung_X = MP_X_Mittelwert
                Ursprung_Y = MP_Y_Mittelwert
            End If


            drx = HM_X2 - HM_X1
            dry = HM_Y2 - HM_Y1

            g = Graphics.FromImage(bmpScreen2)
            ' Positions within 20 pixels of the top or left edge are not tracked; the frame is
            ' then shown without overlay.
            If HM_X > 20 And HM_Y > 20 Then
                Tracking = True

                Me.Status.Text = " " & SprachText(20) & " [x/y]: " & CStr(Ursprung_X) & "/" & CStr(Ursprung_Y) & vbNewLine
                Me.Status.AppendText(" " & SprachText(21) & " [x/y]: " & CStr(Stern_X) & "/" & CStr(Stern_Y) & " (" & CStr(drx) & "px x " & CStr(dry) & "px)" & vbNewLine)
                Me.Status.AppendText(" " & SprachText(22) & " [dx/dy]: " & CStr(Math.Round(Diff_X * ArcSecFaktorX, 1)) & p_ArcSec & "/" & CStr(Math.Round(Diff_Y * ArcSecFaktorY, 1)) & p_ArcSec & ", B:" & Helligkeit_Max & vbNewLine)



                ' A 40-pixel red circle around the star center and a maroon double crosshair at
                ' the origin.
                Dim myRectangle As New Rectangle((Stern_X - 20), Stern_Y - 20, 40, 40)

                g.DrawLine(New Pen(Color.Maroon), Ursprung_X - 3, 0, Ursprung_X - 3, CamResY)
                g.DrawLine(New Pen(Color.Maroon), Ursprung_X + 3, 0, Ursprung_X + 3, CamResY)
                g.DrawLine(New Pen(Color.Maroon), 0, Ursprung_Y - 3, CamResX, Ursprung_Y - 3)
                g.DrawLine(New Pen(Color.Maroon), 0, Ursprung_Y + 3, CamResX, Ursprung_Y + 3)

                g.DrawEllipse(New Pen(Color.Red, 2), myRectangle)

                ' Both last coordinates being 0 marks the first tracked frame: the measuring clock
                ' starts here and analysis slows to once per second.
                If Last_X = 0 And Last_Y = 0 Then
                    StartZeit = Date.Now
                    Me.Timer1.Interval = 1000
                End If
                Me.Status.AppendText(" " & SprachText(23) & ": " & StartZeit & vbNewLine)
                Me.Status.AppendText(" " & SprachText(24) & ": " & DateTime.Now & vbNewLine)
                ' Whole seconds since the first lock; this value indexes the series arrays and
                ' divides the drift to give a per-minute rate.
                MesszeitSekunden = DateDiff("s", StartZeit, DateTime.Now)
                Me.Status.AppendText(" dt: " & MesszeitSekunden & " Sekunden" & vbNewLine)
                If MesszeitSekunden <= 20 Then Bedienungshinweis("MessungLäuft")

                Last_X = HM_X
                Last_Y = HM_Y

                ' Provisional origin for the first four measurements, until the averaged one is
                ' set.
                If Ursprung_X = 0 Or Ursprung_Y = 0 Then
                    Ursprung_X = HM_X
                    Ursprung_Y = HM_Y
                End If

                ' Second 0 and seconds from 1500 on are not recorded. dx/dy hold scaled offsets,
                ' dy2 the pixel difference Diff_Y - Diff_X, and dpx/dpy the raw pixel offsets.
                If MesszeitSekunden > 0 And MesszeitSekunden < 1500 Then
                    dx(CInt(MesszeitSekunden)) = CInt(Diff_X * ArcSecFaktorX)
                    dy(CInt(MesszeitSekunden)) = CInt(Diff_Y * ArcSecFaktorY)
                    dy2(CInt(MesszeitSekunden)) = Diff_Y - Diff_X

                    dpx(CInt(MesszeitSekunden)) = Diff_X
                    dpy(CInt(MesszeitSekunden)) = Diff_Y
                    dt(CInt(MesszeitSekunden)) = CInt(MesszeitSekunden)

                    ' Grafik1 zeichnen (RA)
                    With C1Chart1
                        ' Series 0 plots dt against dx and series 1 plots dt against dy2; the
                        ' whole 1501-element arrays are copied on every update.
                        With CType(.ChartGroups.ChartGroupsCollection(0).ChartData.SeriesList(0), ChartDataSeries)
                            .X.CopyDataIn(dt)
                            .Y.CopyDataIn(dx)
                        End With
                        ' Grafik2 zeichnen (dec)
                        With CType(.ChartGroups.ChartGroupsCollection(0).ChartData.SeriesList(1), ChartDataSeries)
                            .X.CopyDataIn(dt)
                            .Y.CopyDataIn(dy2)
                        End With
                        .Refresh()
                    End With
                End If

                ' Gold dots every 10 seconds retrace the star's path relative to the current
                ' origin, with the y offset negated back into image direction.
                If CheckBox_Pfad.CheckState Then
                    If MesszeitSekunden <= 1500 Then
                        Dim tt As Integer
                        For tt = 10 To CType(MesszeitSekunden, Integer) Step 10

                            ' Bildspur (Vorlaufanzeige)
                            g.DrawEllipse(New Pen(Color.Gold, 2), dpx(tt) + Ursprung_X - 1, Ursprung_Y - dpy(tt) - 1, 2, 2)

                        Next

                    End If
                End If

                ' Correction is computed only after 20 seconds and while the brightest pixel lies
                ' inside the frame; the button unlocks after 60 seconds and only when the vertical
                ' drift is non-zero.
                If MesszeitSekunden > 20 And HM_X > 0 And HM_Y > 0 And HM_X < CamResX And HM_Y < CamResY Then
                    If MesszeitSekunden > 60 Then
                        ' Comparing an Integer with Nothing compares it with 0.
                        If Not Diff_Y = Nothing Then
                            btnKorrektur.Enabled = True
                            btnKorrektur.BackColor = Color.FromArgb(0, 64, 0)
                        End If

                    End If
                    Bedienungshinweis("MessungLäuft2")


                    If RadioButton_RA.Checked Then

                        Dim sinBreiteMinusDEC As Double = Math.Sin(((Koordinatenparser(Me.TextBox_Breitengrad.Text) - Koordinatenparser(Me.TextBox_DEC_Stern.Text)) * Math.PI / 180))
                        Dim cosBreite As Double = Math.Cos(((Koordinatenparser(Me.TextBox_Breitengrad.Text)) * Math.PI / 180))

                        ' RA mode scales the vertical drift per minute by 228.6 · sin(latitude −
                        ' declination) / cos(latitude). Example: latitude 48.118°, declination 0
                        ' and 2 pixels of drift after 120 s give 1 px/min × 228.6 × 1.115 ≈ 255.
                        Diff_Korr_Max = CInt(228.6 * sinBreiteMinusDEC / cosBreite * ((Me.Diff_Y) / (MesszeitSekunden / 60)))
                        Delta = Diff_Korr_Max
                        Status.AppendText(" ddA: " & Diff_Korr_Max & vbNewLine)

                    Else ' Polhöhe
                        ' Pole-height mode uses the drift rate alone: 2 pixels after 120 s gives
                        ' 228.6 × 1, rounded to 229.
                        Diff_Korr_Max = CInt(228.6 * ((Me.Diff_Y) / (MesszeitSekunden / 60)))
                        Delta = Diff_Korr_Max
                        Status.AppendText(" ddA: " & Diff_Korr_Max & vbNewLine)

                    End If

                    ' The same five-slot shifting average as for the position, here over the last
                    ' five Delta values.
                    Korr_Wert(5) = Delta
                    Korr_Mittelwert = 0
                    Dim t1 As Int16

                    For t1 = 0 To 4
                        Korr_Wert(t1) = Korr_Wert(t1 + 1)
                        Korr_Mittelwert += Korr_Wert(t1)
                    Next
                    Korr_Mittelwert = CInt(Korr_Mittelwert / 5)

                    ' Before 30 seconds the latest Delta alone is used, afterwards the smoothed
                    ' mean. The marker sits that many pixels left of the star center (right for
                    ' negative values), clamped to 0..635 so it stays in the frame.
                    If MesszeitSekunden > 30 Then
                        MW5 = (Stern_X - Korr_Mittelwert)
                        Me.Status.AppendText(" MW5: " & CStr(Korr_Mittelwert))
                    Else
                        MW5 = Stern_X - Delta
                    End If

                    If MW5 < 0 Then MW5 = 0
                    If MW5 > 635 Then MW5 = 635

                    ' Korrekturanzeige
                    Dim myRectangle3 As New Rectangle(MW5 - 10, Last_Y - 10, 20, 20)
                    g.DrawEllipse(New Pen(Color.DimGray, 2), myRectangle3)

                    g.DrawLine(New Pen(Color.DimGray, 1), MW5 - 3, 0, MW5 - 3, CamResY)
                    g.DrawLine(New Pen(Color.DimGray, 1), MW5 + 3, 0, MW5 + 3, CamResY)
                Else
                    ' Before 20 seconds, or with the star out of frame, the correction button is
                    ' locked again.
                    btnKorrektur.Enabled = False
                End If
            End If
            Me.Analysefenster.Image = bmpScreen2.Clone
            g.Dispose()
            bmpScreen2.Dispose()
        End If


    End Sub

#End Region

#Region " Polhöhe aktivieren / Messung starten "
    ''' <summary>
    ''' Starts live capture and a measurement run: it locks the location inputs, resets the per-run
    ''' counters and chart series, reloads inversion, timing and scaling from the registry, and
    ''' starts the analysis timer and the 3D refresh timer.
    ''' </summary>
    Private Sub btnStart_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Imaging = True
        IcImagingControl1.LiveStart()
        Me.Device_Btn.Enabled = False

        OpenPreviewWindow()

        ' Wenn OpenPreviewWindow mit einem Fehler beendet wird, (z. B. WebCam nicht angeschlossen)
        ' dann wird Programm nicht fortgesetzt
        ' WebCamError wird dann auf TRUE gesetzt
        If WebCamError = False Then
            Me.Button_Config.Visible = False
            Me.btn_calibrate.Enabled = False
            Me.TextBox_Breitengrad.Enabled = False
            Me.TextBox_DEC_Stern.Enabled = False
            ArcSecFaktorX = 1
            ArcSecFaktorY = 1
            ' Restarting the count makes the next five measurements rebuild the averaged origin.
            Messwerte_XY = 0
            ' Only the charted series are cleared; the path arrays dpx/dpy are overwritten as new
            ' seconds are reached.
            Array.Clear(dx, 0, 1500)
            Array.Clear(dy2, 0, 1500)
            InvertRA = CInt(reg_WCS_Config.GetValue("InvertRA"))
            InvertDEC = CInt(reg_WCS_Config.GetValue("InvertDEC"))
            ' Wie oft wird die Analyse durchgeführt (Timing)
            Timing = CInt(reg_WCS_Config.GetValue("Timing"))
            ' Sicherheitsabfrage, nur Werte zwischen 100 und 2000ms akzeptieren
            If Timing < 100 Or Timing > 2000 Then
                Timing = 400
            End If
            ' Achtung, Sterndrift für Skalierung auf 1 Pixel = 1" vorher berechnen:
            Try
                ' A missing or malformed ArcSec value leaves the factors at 1 instead of failing
                ' the start.
                ArcSec = CBool(reg_WCS_Config.GetValue("ArcSec"))
                If ArcSec = True Then
                    ArcSecFaktorX = CDbl(reg_WCS_Config.GetValue("ArcSecFaktorX"))
                    ArcSecFaktorY = CDbl(reg_WCS_Config.GetValue("ArcSecFaktorY"))
                End If
            Catch ex As Exception
            End Try

            ' This interval applies until the first star lock switches it to 1000 ms.
            Timer1.Interval = Timing
            Timer1.Start()
            ' Timer2 refreshes the 3D brightness view independently of the analysis ticks.
            Timer2.Start()
            Bedienungshinweis("nachStart")
            Status.Text = SprachText(25)
        End If

    End Sub

#End Region

#Region " Polhöhe deaktivieren / Messung stoppen "

    ''' <summary>
    ''' Ends capture and returns every mode flag and button to the idle state.
    ''' </summary>
    Private Sub btnStop_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click

        IcImagingControl1.LiveStop()

        ClosePreviewWindow()

        Imaging = False
        Me.Device_Btn.Enabled = True
        Me.btn_calibrate.Enabled = True
        Me.btnStart.Enabled = True
        Me.btnStop.Enabled = False
        Me.btnKorrektur.Enabled = False
        Me.btnKorrektur.BackColor = Color.FromArgb(64, 0, 0)

        Me.Button_Config.Visible = True
        Me.TextBox_Breitengrad.Enabled = True
        Me.TextBox_DEC_Stern.Enabled = True
        Korrekturmodus = False
        Tracking = False
        Me.Timer1.Stop()
        Me.Timer2.Stop()
        Timer_Calibrate.Stop()
        ' Zeroing the last position and the origin makes the next run start with a click, a new
        ' start time and a new reference point.
        Last_X = 0
        Last_Y = 0
        Ursprung_X = 0
        Ursprung_Y = 0
        CalibrationStep = 0
        Bedienungshinweis("Start")
        Status.Text = "Stopped"
        Err_BildBereich = False

    End Sub

#End Region

#Region " Korrektur starten "

    ''' <summary>
    ''' From the next tick on, GetNewImage shows the correction markers instead of analysing the
    ''' star.
    ''' </summary>
    Private Sub btnKorrektur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKorrektur.Click
        Korrekturmodus = True
    End Sub

#End Region

#Region " Korrektur-Anzeige "

    ''' <summary>
    ''' Draws the smoothed correction on a copy of the current frame. A green and a red target
    ''' circle are placed K_Wert pixels apart around the frame center, along the horizontal in RA
    ''' mode or the vertical in pole-height mode. Each point passes through RotateX/RotateY, so the
    ''' markers follow the calibrated camera angle.
    ''' </summary>
    Private Sub KorrekturAnzeige()

        Dim bmpScreen2 As New Bitmap(bmpScreen)
        Dim K_Wert As Integer
        Dim g As Graphics = Graphics.FromImage(bmpScreen2)
        K_Wert = Korr_Mittelwert

        Dim x1 As Integer = 80 ' x anfang  f. y5
        Dim x2 As Integer = 540 ' x ende  f. y5
        Dim x3 As Integer = 80 ' x anfang
        Dim x4 As Integer = 400 ' x ende

        ' Dividing by the cosine factor enlarges the value for a rotated camera, e.g. 200 with
        ' RotationFaktor 0.995 becomes 201.
        K_Wert = CInt(K_Wert / RotationFaktor)
        ' Resetting the interval ends the one-second rate set at the first lock.
        Timer1.Interval = Timing
        Me.btnKorrektur.Enabled = False

        If Me.RadioButton_RA.Checked Then

            Bedienungshinweis("RAKorrektur")

            ' Clamping to ±600 keeps both circles within the 640-pixel width; Bedienungshinweis
            ' reports how many times the actual value exceeds this range.
            If K_Wert > 600 Then K_Wert = 600
            If K_Wert < -600 Then K_Wert = -600

            ' The sign of K_Wert × InvertRA only decides the colours: a positive product puts
            ' green left and red right of center; otherwise the value is made positive and red
            ' goes left, green right. Example: K_Wert 200 with InvertRA 1 gives points 320 − 100 =
            ' 220 and 320 + 100 = 420.
            If K_Wert * InvertRA > 0 Then

                Dim Punkt_Pos1, Punkt_Pos_X As Short
                Dim N As Rectangle, E As Rectangle

                Punkt_Pos1 = CShort((CamResX / 2) - ((K_Wert * InvertRA) / 2))
                Punkt_Pos_X = CShort((CamResX / 2) + ((K_Wert * InvertRA) / 2))

                ' The circles sit on the center row, 20 pixels across, and the grey double line
                ' joins their inner edges along rows 237 and 243.
                N = New Rectangle(RotateX(Punkt_Pos1, CInt((CamResY / 2))) - 10, RotateY(Punkt_Pos1, CInt((CamResY / 2))) - 10, 20, 20)
                g.DrawEllipse(New Pen(Color.Green, 2), N)

                E = New Rectangle(RotateX(Punkt_Pos_X, CInt((CamResY / 2))) - 10, RotateY(Punkt_Pos_X, CInt((CamResY / 2))) - 10, 20, 20)
                g.DrawEllipse(New Pen(Color.Red, 2), E)

                g.DrawLine(New Pen(Color.DarkGray, 1), RotateX(Punkt_Pos1 + 10, 237), RotateY(Punkt_Pos1 + 10, 237), RotateX(Punkt_Pos_X - 10, 237), RotateY(Punkt_Pos_X - 10, 237))
                g.DrawLine(New Pen(Color.DarkGray, 1), RotateX(Punkt_Pos1 + 10, 243), RotateY(Punkt_Pos1 + 10, 243), RotateX(Punkt_Pos_X - 10, 243), RotateY(Punkt_Pos_X - 10, 243))

                ' Green and red double vertical guides run 3 pixels either side of each point,
                ' from row 80 to row 400.
                g.DrawLine(New Pen(Color.Green, 1), RotateX(Punkt_Pos1 - 3, x3), RotateY(Punkt_Pos1 - 3, x3), RotateX(Punkt_Pos1 - 3, x4), RotateY(Punkt_Pos1 - 3, x4))
                g.DrawLine(New Pen(Color.Green, 1), RotateX(Punkt_Pos1 + 3, x3), RotateY(Punkt_Pos1 + 3, x3), RotateX(Punkt_Pos1 + 3, x4), RotateY(Punkt_Pos1 + 3, x4))
                g.DrawLine(New Pen(Color.Red, 1), RotateX(Punkt_Pos_X - 3, x3), RotateY(Punkt_Pos_X - 3, x3), RotateX(Punkt_Pos_X - 3, x4), RotateY(Punkt_Pos_X - 3, x4))
                g.DrawLine(New Pen(Color.Red, 1), RotateX(Punkt_Pos_X + 3, x3), RotateY(Punkt_Pos_X + 3, x3), RotateX(Punkt_Pos_X + 3, x4), RotateY(Punkt_Pos_X + 3, x4))

            Else
                ' Zero also lands here, which places both circles on the center column.
                K_Wert = K_Wert * -1

                Dim Punkt_Pos2, Punkt_Pos_X1 As Short
                Dim N2 As Rectangle, W2 As Rectangle

                Punkt_Pos2 = CShort((CamResX / 2) - ((K_Wert * InvertRA) / 2))
                Punkt_Pos_X1 = CShort((CamResX / 2) + ((K_Wert * InvertRA) / 2))

                W2 = New Rectangle(RotateX(Punkt_Pos2, 241) - 10, RotateY(Punkt_Pos2, 241) - 10, 20, 20)
                g.DrawEllipse(New Pen(Color.Red, 2), W2)

                N2 = New Rectangle(RotateX(Punkt_Pos_X1, 239) - 10, RotateY(Punkt_Pos_X1, 239) - 10, 20, 20)
                g.DrawEllipse(New Pen(Color.Green, 2), N2)

                g.DrawLine(New Pen(Color.DarkGray, 1), RotateX(Punkt_Pos2 - 10, 237), RotateY(Punkt_Pos2 - 10, 237), RotateX(Punkt_Pos_X1 + 10, 237), RotateY(Punkt_Pos_X1 + 10, 237))
                g.DrawLine(New Pen(Color.DarkGray, 1), RotateX(Punkt_Pos2 - 10, 243), RotateY(Punkt_Pos2 - 10, 243), RotateX(Punkt_Pos_X1 + 10, 243), RotateY(Punkt_Pos_X1 + 10, 243))

                g.DrawLine(New Pen(Color.Red, 1), RotateX(Punkt_Pos2 - 3, x3), RotateY(Punkt_Pos2 - 3, x3), RotateX(Punkt_Pos2 - 3, x4), RotateY(Punkt_Pos2 - 3, x4))
                g.DrawLine(New Pen(Color.Red, 1), RotateX(Punkt_Pos2 + 3, x3), RotateY(Punkt_Pos2 + 3, x3), RotateX(Punkt_Pos2 + 3, x4), RotateY(Punkt_Pos2 + 3, x4))
                g.DrawLine(New Pen(Color.Green, 1), RotateX(Punkt_Pos_X1 - 3, x3), RotateY(Punkt_Pos_X1 - 3, x3), RotateX(Punkt_Pos_X1 - 3, x4), RotateY(Punkt_Pos_X1 - 3, x4))
                g.DrawLine(New Pen(Color.Green, 1), RotateX(Punkt_Pos_X1 + 3, x3), RotateY(Punkt_Pos_X1 + 3, x3), RotateX(Punkt_Pos_X1 + 3, x4), RotateY(Punkt_Pos_X1 + 3, x4))

            End If


        Else
            Bedienungshinweis("PolhöheKorrektur")
            ' Pole-height values are clamped to ±420 to fit the 480-pixel height.
            If K_Wert > 420 Then K_Wert = 420
            If K_Wert < -420 Then K_Wert = -420
            ' A negative K_Wert × InvertDEC flips K_Wert so the product becomes positive and draws
            ' the ring gauge on the right (center x 600) with green above; otherwise the gauge is
            ' on the left (center x 40) with green below. Either way the circles sit on the center
            ' column.
            If K_Wert * InvertDEC < 0 Then
                K_Wert = K_Wert * -1
                Dim Punkt_Pos3, Punkt_Pos_X2 As Short
                Dim W3 As Rectangle, K3 As Rectangle

                Punkt_Pos3 = CShort((CamResY / 2) - ((K_Wert * InvertDEC) / 2))
                Punkt_Pos_X2 = CShort((CamResY / 2) + ((K_Wert * InvertDEC) / 2))

                W3 = New Rectangle(RotateX(CInt(CamResX / 2), Punkt_Pos3) - 10, RotateY(CInt(CamResX / 2), Punkt_Pos3) - 10, 20, 20)
                g.DrawEllipse(New Pen(Color.Green, 2), W3)

                K3 = New Rectangle(RotateX(CInt(CamResX / 2), Punkt_Pos_X2) - 10, RotateY(CInt(CamResX / 2), Punkt_Pos_X2) - 10, 20, 20)
                g.DrawEllipse(New Pen(Color.Red, 2), K3)

                g.DrawLine(New Pen(Color.DarkGray, 1), RotateX(317, Punkt_Pos3 + 10), RotateY(317, Punkt_Pos3 + 10), RotateX(317, Punkt_Pos_X2 - 10), RotateY(317, Punkt_Pos_X2 - 10))
                g.DrawLine(New Pen(Color.DarkGray, 1), RotateX(323, Punkt_Pos3 + 10), RotateY(323, Punkt_Pos3 + 10), RotateX(323, Punkt_Pos_X2 - 10), RotateY(323, Punkt_Pos_X2 - 10))

                g.DrawLine(New Pen(Color.Green, 1), RotateX(x1, Punkt_Pos3 - 3), RotateY(x1, Punkt_Pos3 - 3), RotateX(x2, Punkt_Pos3 - 3), RotateY(x2, Punkt_Pos3 - 3))
                g.DrawLine(New Pen(Color.Green, 1), RotateX(x1, Punkt_Pos3 + 3), RotateY(x1, Punkt_Pos3 + 3), RotateX(x2, Punkt_Pos3 + 3), RotateY(x2, Punkt_Pos3 + 3))
                g.DrawLine(New Pen(Color.Red, 1), RotateX(x1, Punkt_Pos_X2 - 3), RotateY(x1, Punkt_Pos_X2 - 3), RotateX(x2, Punkt_Pos_X2 - 3), RotateY(x2, Punkt_Pos_X2 - 3))
                g.DrawLine(New Pen(Color.Red, 1), RotateX(x1, Punkt_Pos_X2 + 3), RotateY(x1, Punkt_Pos_X2 + 3), RotateX(x2, Punkt_Pos_X2 + 3), RotateY(x2, Punkt_Pos_X2 + 3))

                ' Two rings of radius r + 3 and r − 3 (r = K_Wert × InvertDEC) are centred on
                ' (600, 240) around a small dark-red circle; e.g. K_Wert 100 gives radii 103 and
                ' 97.
                Dim myRectangle10 As New Rectangle(600 - (K_Wert * InvertDEC) - 3, CInt(CamResY / 2) - (K_Wert * InvertDEC) - 3, (K_Wert * InvertDEC * 2) + 6, (K_Wert * InvertDEC * 2) + 6)
                Dim myRectangle11 As New Rectangle(600 - (K_Wert * InvertDEC) + 3, CInt(CamResY / 2) - (K_Wert * InvertDEC) + 3, (K_Wert * InvertDEC * 2) - 6, (K_Wert * InvertDEC * 2) - 6)
                Dim myRectangle5 As New Rectangle(590, CInt(CamResY / 2) - 10, 20, 20)
                g.DrawEllipse(New Pen(Color.DarkRed, 2), myRectangle5)
                g.DrawEllipse(New Pen(Color.DarkGreen, 1), myRectangle10)
                g.DrawEllipse(New Pen(Color.DarkGreen, 1), myRectangle11)

                g.DrawLine(New Pen(Color.DarkGreen, 1), 590, CInt(CamResY / 2) - 3, 600 - (K_Wert * InvertDEC) - 3, CInt(CamResY / 2) - 3)
                g.DrawLine(New Pen(Color.DarkGreen, 1), 590, CInt(CamResY / 2) + 3, 600 - (K_Wert * InvertDEC) - 3, CInt(CamResY / 2) + 3)

            Else
                Dim Punkt_Pos4, Punkt_Pos_X3 As Short
                Dim W4 As Rectangle, K4 As Rectangle

                Punkt_Pos4 = CShort((CamResY / 2) + ((K_Wert * InvertDEC) / 2))
                Punkt_Pos_X3 = CShort((CamResY / 2) - ((K_Wert * InvertDEC) / 2))

                W4 = New Rectangle(RotateX(CInt(CamResX / 2), Punkt_Pos4) - 10, RotateY(CInt(CamResX / 2), Punkt_Pos4) - 10, 20, 20)
                g.DrawEllipse(New Pen(Color.Green, 2), W4)

                K4 = New Rectangle(RotateX(CInt(CamResX / 2), Punkt_Pos_X3) - 10, RotateY(CInt(CamResX / 2), Punkt_Pos_X3) - 10, 20, 20)
                g.DrawEllipse(New Pen(Color.Red, 2), K4)

                g.DrawLine(New Pen(Color.DarkGray, 1), RotateX(317, Punkt_Pos4 + 10), RotateY(317, Punkt_Pos4 + 10), RotateX(317, Punkt_Pos_X3 - 10), RotateY(317, Punkt_Pos_X3 - 10))
                g.DrawLine(New Pen(Color.DarkGray, 1), RotateX(323, Punkt_Pos4 + 10), RotateY(323, Punkt_Pos4 + 10), RotateX(323, Punkt_Pos_X3 - 10), RotateY(323, Punkt_Pos_X3 - 10))

                g.DrawLine(New Pen(Color.Green, 1), RotateX(x1, Punkt_Pos4 - 3), RotateY(x1, Punkt_Pos4 - 3), RotateX(x2, Punkt_Pos4 - 3), RotateY(x2, Punkt_Pos4 - 3))
                g.DrawLine(New Pen(Color.Green, 1), RotateX(x1, Punkt_Pos4 + 3), RotateY(x1, Punkt_Pos4 + 3), RotateX(x2, Punkt_Pos4 + 3), RotateY(x2, Punkt_Pos4 + 3))
                g.DrawLine(New Pen(Color.Red, 1), RotateX(x1, Punkt_Pos_X3 - 3), RotateY(x1, Punkt_Pos_X3 - 3), RotateX(x2, Punkt_Pos_X3 - 3), RotateY(x2, Punkt_Pos_X3 - 3))
                g.DrawLine(New Pen(Color.Red, 1), RotateX(x1, Punkt_Pos_X3 + 3), RotateY(x1, Punkt_Pos_X3 + 3), RotateX(x2, Punkt_Pos_X3 + 3), RotateY(x2, Punkt_Pos_X3 + 3))

                ' Mirror image of the right-hand gauge, centred on (40, 240), with its double line
                ' starting at x 50.
                Dim myRectangle10 As New Rectangle(40 - (K_Wert * InvertDEC) - 3, CInt(CamResY / 2) - (K_Wert * InvertDEC) - 3, (K_Wert * InvertDEC * 2) + 6, (K_Wert * InvertDEC * 2) + 6)
                Dim myRectangle11 As New Rectangle(40 - (K_Wert * InvertDEC) + 3, CInt(CamResY / 2) - (K_Wert * InvertDEC) + 3, (K_Wert * InvertDEC * 2) - 6, (K_Wert * InvertDEC * 2) - 6)
                Dim myRectangle12 As New Rectangle(30, CInt(CamResY / 2) - 10, 20, 20)
                g.DrawEllipse(New Pen(Color.DarkRed, 2), myRectangle12)
                g.DrawEllipse(New Pen(Color.DarkGreen, 1), myRectangle10)
                g.DrawEllipse(New Pen(Color.DarkGreen, 1), myRectangle11)
                g.DrawLine(New Pen(Color.DarkGreen, 1), 50, CInt(CamResY / 2) - 3, 40 + (K_Wert * InvertDEC) + 3, CInt(CamResY / 2) - 3)
                g.DrawLine(New Pen(Color.DarkGreen, 1), 50, CInt(CamResY / 2) + 3, 40 + (K_Wert * InvertDEC) + 3, CInt(CamResY / 2) + 3)
            End If
        End If

        ' The frame copy is handed to the PictureBox as a clone before the working bitmap is
        ' disposed.
        Me.Analysefenster.Image = bmpScreen2.Clone
        bmpScreen2.Dispose()
        g.Dispose()

    End Sub

#End Region

#Region " Bedienungshinweis "

    ''' <summary>
    ''' Sets the instruction box to the SprachText entries for the given stage key; unknown keys
    ''' leave it unchanged. Some stages add a direction hint from the sign of Korr_Mittelwert ×
    ''' InvertDEC, so the sign factors must be loaded before these stages are shown.
    ''' </summary>
    Private Sub Bedienungshinweis(ByVal Hinweis As String)

        Select Case Hinweis

            Case "Start"

                Me.TextBox_Info.Text = SprachText(26)
                If Me.RadioButton_RA.Checked = True Then
                    Me.TextBox_Info.AppendText(SprachText(27))
                Else
                    Me.TextBox_Info.AppendText(SprachText(28))
                End If
            Case "nachStart"
                Me.TextBox_Info.Text = SprachText(29)
            Case "MessungLäuft"
                Me.TextBox_Info.Text = SprachText(30)

            Case "MessungLäuft2"
                Me.TextBox_Info.Text = SprachText(31)
                If Me.RadioButton_Polhöhe.Checked Then
                    If Korr_Mittelwert * InvertDEC > 0 Then
                        Me.TextBox_Info.AppendText(SprachText(32))
                    ElseIf Korr_Mittelwert * InvertDEC < 0 Then
                        Me.TextBox_Info.AppendText(SprachText(33))
                    End If
                End If
            Case "RAKorrektur"
                Me.TextBox_Info.Text = SprachText(34)
                Dim Stellenzeiger As Short
                ' Beyond the ±600 display range the hint says how many ranges the correction
                ' spans; CShort rounds half to even, so a Delta of −1500 gives −2.5 → −2, shown as
                ' 2.
                If Delta > 600 Or Delta < -600 Then
                    Stellenzeiger = CShort(Delta / 600)
                    If Stellenzeiger < 0 Then Stellenzeiger = CShort(Stellenzeiger * -1)
                    Me.TextBox_Info.AppendText(SprachText(35) & " " & CStr(Stellenzeiger) & "x " & SprachText(36))
                End If

            Case "PolhöheKorrektur"
                Me.TextBox_Info.Text = SprachText(37)
                If Korr_Mittelwert * InvertDEC > 0 Then
                    Me.TextBox_Info.AppendText(SprachText(38))
                ElseIf Korr_Mittelwert * InvertDEC < 0 Then
                    Me.TextBox_Info.AppendText(SprachText(39))
                End If
                Dim Stellenzeiger As Short
                ' The threshold is 400 while the divisor is 420: a Delta of 410 gives 0.98,
                ' rounded to 1; a Delta of 900 gives 2.14, rounded to 2.
                If Delta > 400 Or Delta < -400 Then
                    Stellenzeiger = CShort(Delta / 420)
                    If Stellenzeiger < 0 Then Stellenzeiger = CShort(Stellenzeiger * -1)
                    Me.TextBox_Info.AppendText(SprachText(35) & " " & CStr(Stellenzeiger) & "x " & SprachText(36))
                End If

            Case "KalibrierungStart"
                Me.TextBox_Info.Text = SprachText(92)
                'Drehe die Kamera so gut es geht. 
            Case "Kalibrierung2"
                Me.TextBox_Info.Text = SprachText(93)
            Case "KalibrierungEnde"
                Me.TextBox_Info.Text = SprachText(94) & " "
                Dim degreeCamAlpha As Double
                ' Radians to degrees with two decimals, e.g. a CamAlpha of 0.05 shows as 2.86°.
                degreeCamAlpha = Math.Round((CamAlpha * 180) / Math.PI, 2)
                Me.TextBox_Info.AppendText(degreeCamAlpha & "°")

        End Select

    End Sub

#End Region

#Region " Programm Info "

    Private Sub ProgrammInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgrammInfo.Click
        Dim frmInfo As WCSInfo = New WCSInfo
        frmInfo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs alongside Form1_Closing on the same event and ends the whole application when the main
    ''' window closes.
    ''' </summary>
    Private Sub MainForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Static Beendet As Boolean ' Application.Exit löst Closing unter Mono erneut aus
        If Beendet Then Exit Sub Else Beendet = True
        Application.Exit()
    End Sub

#End Region

    ''' <summary>
    ''' The parse result is discarded; the call only shows the format message for bad text, and the
    ''' text is written to the registry either way, through a freshly reopened writable key.
    ''' </summary>
    Private Sub TextBox_Breitengrad_TextLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Breitengrad.Leave
        Koordinatenparser(Me.TextBox_Breitengrad.Text)
        ' Eingabe aus Textbox in der Registry abspeichern
        reg_WCS_Config.Close()
        reg_WCS_Config = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\\\WCS", True)
        reg_WCS_Config.SetValue("Breitengrad", Me.TextBox_Breitengrad.Text)
    End Sub

    ''' <summary>
    ''' Parsing here only shows the format message early; the value is parsed again whenever the
    ''' correction is computed.
    ''' </summary>
    Private Sub TextBox_DEC_Stern_TextLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_DEC_Stern.Leave
        Koordinatenparser(Me.TextBox_DEC_Stern.Text)
    End Sub

#Region " Grafische Auswertung der Sternmessung "

    ''' <summary>
    ''' On each tick while the analysis box is checked, mirrors the last Lum scan window into the 3D
    ''' chart as a surface or top view, in a small corner panel or a frame-sized one.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        Dim x As Short
        Dim y As Short
        ' Sicht 3D-Darstellung einstellen

        If CheckBox_Sternanalyse.CheckState Then
            Me.C1Chart3D1.Visible = True
            If CheckBox_3D.CheckState Then
                C1Chart3D1.ChartArea.View.View3D = C1.Win.C1Chart3D.View3DEnum.Surface
            Else
                C1Chart3D1.ChartArea.View.View3D = C1.Win.C1Chart3D.View3DEnum.TopView
            End If

            ' Vollbild
            If Checkbox_FS.CheckState Then
                C1Chart3D1.Size = New Size(CamResX, CamResY)
                C1Chart3D1.Location = New Point(CInt(CamResY / 2), 6)
            Else
                C1Chart3D1.Size = New Size(320, 270)
                C1Chart3D1.Location = New Point(544, 352)
            End If

            ' Full precision copies all 41 × 41 samples; otherwise every second sample on each
            ' axis goes into a 21 × 21 grid, e.g. Lum(40, 40) lands in cell (20, 20).
            If CheckBox_Genauigkeit.CheckState Then
                Me.C1Chart3D1.ChartGroups(0).ChartData.SetGrid.RowCount = 41
                Me.C1Chart3D1.ChartGroups(0).ChartData.SetGrid.ColumnCount = 41
                For y = 40 To 0 Step -1
                    For x = 0 To 40
                        Me.C1Chart3D1.ChartGroups(0).ChartData.SetGrid(y, x) = Lum(y, x)
                    Next
                Next
            Else
                Me.C1Chart3D1.ChartGroups(0).ChartData.SetGrid.RowCount = 21
                Me.C1Chart3D1.ChartGroups(0).ChartData.SetGrid.ColumnCount = 21
                For y = 40 To 0 Step -2
                    For x = 0 To 40 Step 2
                        Me.C1Chart3D1.ChartGroups(0).ChartData.SetGrid(CInt(y / 2), CInt(x / 2)) = Lum(y, x)
                    Next
                Next
            End If
            Me.C1Chart3D1.Refresh()
        Else
            Me.C1Chart3D1.Visible = False
        End If

    End Sub

#End Region

#Region " Diverse Config-Einstelllungen "

    Private Sub Button_Config_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Config.Click
        Dim Config_Form As WCSConfig = New WCSConfig
        Config_Form.ShowDialog()
    End Sub

    ''' <summary>
    ''' The declination box is only needed for the RA formula, so it is enabled only in RA mode.
    ''' </summary>
    Private Sub RadioButton_RA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_RA.CheckedChanged
        If RadioButton_RA.Checked Then
            TextBox_DEC_Stern.Enabled = True
        Else
            TextBox_DEC_Stern.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Both radio handlers test RadioButton_RA, so either change leaves the box in the same state.
    ''' </summary>
    Private Sub RadioButton_Polhöhe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Polhöhe.CheckedChanged
        If RadioButton_RA.Checked Then
            TextBox_DEC_Stern.Enabled = True
        Else
            TextBox_DEC_Stern.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rotates the point (x, y) about the frame center by CamAlpha and returns the new x; RotateY
    ''' returns the matching y. The angle comes from Atan of the slope, which only covers the right
    ''' half-plane, so for points left of center the result is negated, which is the same as adding
    ''' 180°.
    ''' </summary>
    Public Function RotateX(ByVal x As Integer, ByVal y As Integer) As Integer
        Dim Radius As Double
        Dim y_tan As Integer
        Dim x_tan As Integer
        Dim Versatz As Double
        y_tan = y - CInt(CamResY / 2)
        x_tan = x - CInt(CamResX / 2)
        Dim Winkel As Double
        Dim Drehwinkel As Double
        ' A point straight above or below center divides by zero in Double arithmetic, giving
        ' ±Infinity and an angle of ±90°.
        If x_tan <> 0 Or y_tan <> 0 Then Winkel = Math.Atan(y_tan / x_tan) ' die Bildmitte bleibt ohne Winkel (0/0)
        Drehwinkel = Winkel + CamAlpha
        Radius = Math.Sqrt((y_tan ^ 2) + (x_tan ^ 2))
        Versatz = Radius * Math.Cos(Drehwinkel)

        ' Example with CamAlpha 0: (220, 240) has x_tan −100, angle 0 and radius 100; 100 × cos 0
        ' = 100 is negated to −100, so the result is 220 again.
        If (x_tan < 0) Then Versatz = Versatz * -1

        Return CInt(CInt(CamResX / 2) + Versatz)
    End Function

    ''' <summary>
    ''' Example with CamAlpha 0.1 rad: (420, 240) maps to y 240 + 100 × sin 0.1 ≈ 250 and, through
    ''' RotateX, to x ≈ 420.
    ''' </summary>
    Public Function RotateY(ByVal x As Integer, ByVal y As Integer) As Integer
        Dim Radius As Double
        Dim y_tan As Integer
        Dim x_tan As Integer
        Dim Versatz As Double
        y_tan = y - CInt((CamResY / 2))
        x_tan = x - CInt((CamResX / 2))
        Dim Winkel As Double
        Dim Drehwinkel As Double
        If x_tan <> 0 Or y_tan <> 0 Then Winkel = Math.Atan(y_tan / x_tan) ' die Bildmitte bleibt ohne Winkel (0/0)
        Drehwinkel = Winkel + CamAlpha
        Radius = Math.Sqrt((y_tan ^ 2) + (x_tan ^ 2))
        Versatz = Radius * Math.Sin(Drehwinkel)
        If (x_tan < 0) Then Versatz = Versatz * -1
        Return CInt(CInt(CamResY / 2) + Versatz)
    End Function

#End Region

#Region " Kalibrierung starten "

    ''' <summary>
    ''' Starts the two-point camera-angle calibration: the analysis timer runs and GetNewImage draws
    ''' target strips while the user clicks the star, first in the left strip and then in the right
    ''' one.
    ''' </summary>
    Private Sub btn_calibrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_calibrate.Click
        ' Only checks the declination text and shows the format message when it is wrong.
        Koordinatenparser(Me.TextBox_DEC_Stern.Text)

        Imaging = True
        OpenPreviewWindow()

        Timer1.Interval = Timing
        Timer1.Start()
        Me.Device_Btn.Enabled = False
        ' Step 1 makes FindCenter record clicked positions instead of measuring drift.
        CalibrationStep = 1
        Me.btn_calibrate.Enabled = False
        CalX1 = Nothing   ' Helligkeit 1
        CalY1 = Nothing   ' Helligkeit 1
        CalX2 = Nothing   ' Helligkeit 2
        CalY2 = Nothing   ' Helligkeit 2
        Bedienungshinweis("KalibrierungStart")
    End Sub

#End Region

#Region " Timer_Calibrate starten "

    Private Sub Timer_Calibrate_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer_Calibrate.Elapsed


    End Sub

#End Region ' Nicht benutzt

    ''' <summary>
    ''' Per-tick worker: it snaps a frame into bmpScreen, then acts on the current state. Outside
    ''' calibration it shows the raw frame, re-analyses around the last star position, and shows the
    ''' correction markers or the alignment grid; in calibration steps 1 and 2 it draws the target
    ''' strip and checks the clicked position recorded by FindCenter.
    ''' </summary>
    Private Sub GetNewImage()

        ' Skips the tick when the previous one is still running, so a slow analysis never runs
        ' twice at once.
        If ImageProcessing = True Then Exit Sub
        ImageProcessing = True

        ' Finally gibt den nächsten Takt auch nach einem Fehler frei
        Try
        Try
            ' Take a snapshot. 
            With Me.IcImagingControl1
                .MemorySnapImage()

                ' Get a bitmap from the ActiveMemoryBuffer to display it in a PictureBox component. 
                bmpScreen = .ImageActiveBuffer.Bitmap

            End With

        Catch
            ' Kein neues Bild: Kamerafehler melden, dieser Takt wird ausgelassen
            WebCamError = True
            Exit Sub
        End Try

        ' All overlays go onto this copy, which is disposed at the end of the tick.
        Dim bmpScreen2 As New Bitmap(bmpScreen)

        Dim g As Graphics

        If CalibrationStep = 0 Then
            WebCamError = False

            ' While tracking, FindCenter shows its annotated copy instead of the raw frame.
            If Tracking = False Then
                Me.Analysefenster.Image = bmpScreen
            End If

            ' Stufe 1, nachdem Start gedrückt wurde:
            ' Ab zur Bildanalyse
            If Last_X <> 0 And Last_Y <> 0 And Korrekturmodus = False Then
                ' Subtracting 20 centres the 40-pixel scan window on the last brightest pixel.
                FindCenter(Last_X - 20, Last_Y - 20)
            End If

            If Korrekturmodus = True Then
                KorrekturAnzeige()
            End If
            ' Ab hier wird das Programm angehalten (für CheckBox_JF kontrolle), das geht nur wenn vorher btn_start_click ausgeführt wurde!
            If Korrekturmodus = False And Last_X = 0 And Last_Y = 0 And btnStart.Enabled = False Then
                ' The grid is drawn only before a star is locked, outside correction mode and
                ' after Start.
                If CheckBox_JF.CheckState Then
                    g = Graphics.FromImage(bmpScreen2)

                    Dim Hilfslinie As Short
                    For Hilfslinie = 20 To 470 Step 40
                        If Hilfslinie <> CInt(CamResY / 2) Then
                            g.DrawLine(New Pen(Color.Brown), 0, Hilfslinie, CamResX, Hilfslinie)
                        End If
                    Next
                    For Hilfslinie = 20 To 630 Step 40
                        If Hilfslinie <> CamResX / 2 Then
                            g.DrawLine(New Pen(Color.Brown), Hilfslinie, 0, Hilfslinie, CamResY)
                        End If
                    Next
                    g.DrawLine(New Pen(Color.DarkOrange), CInt(CamResX / 2 - 3), 0, CInt(CamResX / 2 - 3), CamResY)
                    g.DrawLine(New Pen(Color.DarkOrange), CInt(CamResX / 2 + 3), 0, CInt(CamResX / 2 + 3), CamResY)
                    g.DrawLine(New Pen(Color.DarkOrange), 0, CInt(CamResY / 2) - 3, CamResX, CInt(CamResY / 2) - 3)
                    g.DrawLine(New Pen(Color.DarkOrange), 0, CInt(CamResY / 2) + 3, CamResX, CInt(CamResY / 2) + 3)

                    Me.Analysefenster.Image = bmpScreen2.Clone
                    g.Dispose()
                End If
            End If

        ElseIf CalibrationStep = 1 Then
            ' Rechteck oben links zeichnen
            Timer1.Interval = 600

            g = Graphics.FromImage(bmpScreen2)

            Dim x As Short
            Dim y1 As Short
            For y1 = 0 To 479 Step 20
                g.DrawLine(New Pen(Color.Green), 0, y1, 160, y1)
            Next

            For x = 0 To 160 Step 20
                g.DrawLine(New Pen(Color.Green), x, 0, x, 479)
            Next

            ' CalX/CalY are set by FindCenter when the user clicks the star; a position inside x
            ' 6..159, y 6..474 accepts step 1 and clears them for step 2.
            CalX1 = CalX
            CalY1 = CalY
            If CalX1 > 5 And CalY1 > 5 And CalX1 < 160 And CalY1 < 475 Then

                CalibrationStep = 2

                ' Bedienhinweis schreiben
                Bedienungshinweis("Kalibrierung2")

                CalX = Nothing
                CalY = Nothing
            End If
        ElseIf CalibrationStep = 2 Then
            ' Rechteck unten rechts zeichnen
            Timer1.Interval = 600
            g = Graphics.FromImage(bmpScreen2)
            Dim x As Short
            Dim y2 As Short
            For y2 = 0 To 479 Step 20
                g.DrawLine(New Pen(Color.Green), 479, y2, 639, y2)
            Next

            For x = 479 To 639 Step 20
                g.DrawLine(New Pen(Color.Green), x, 0, x, 479)
            Next
            ' Step 2 needs the star inside x 480..634, y 6..474 and more than 250 pixels
            ' horizontally from the first point, so the angle rests on a long baseline.
            CalX2 = CalX
            CalY2 = CalY

            ' Nach Kalibrierungsende Drehwinkel berechnen, Kamera-Rotationswinkel berechnen,
            ' Rotationsfaktor berechnen

            If CalX2 > 479 And CalY2 > 5 And CalX2 < 635 And CalY2 < 475 Then
                If Math.Abs(CalX2 - CalX1) > 250 Then

                    g.DrawLine(New Pen(Color.DarkGray, 1), CalX1, CalY1, CalX2, CalY2)
                    ' Example: a first point at (100, 200) and a second at (600, 250) give dx 500,
                    ' dy 50 and a distance of ≈ 502.5, so RotationFaktor ≈ 0.995 and CamAlpha =
                    ' atan(0.1) ≈ 0.0997 rad (5.71°).
                    CalibrationStep = 3

                    ' RotationFaktor
                    RotationFaktor = ((CalX2 - CalX1) / (Math.Sqrt((Math.Pow(CalX2 - CalX1, 2) + Math.Pow(CalY2 - CalY1, 2)))))
                    ' CamAlpha
                    CamAlpha = Math.Atan((CalY2 - CalY1) / (CalX2 - CalX1))

                    ' Bedienhinweis schreiben
                    Bedienungshinweis("KalibrierungEnde")
                    Timer_Calibrate.Stop()
                    g.Dispose()

                    btn_calibrate.BackColor = Color.DarkRed
                    btnStart.BackColor = Color.DarkGreen
                    btnStart.Enabled = True
                    ' Back to step 0 with Start enabled, so a measurement can follow using the new
                    ' angle.
                    CalibrationStep = 0
                    ClosePreviewWindow()
                    btnStart.Enabled = True
                    btnStop.Enabled = False
                    btn_calibrate.Enabled = True

                End If
            End If

        End If

        ' In calibration the copy with the strip overlay is displayed; in step 0 the display is
        ' handled above.
        If CalibrationStep > 0 Then
            Me.Analysefenster.Image = bmpScreen2.Clone
        End If
        ' g is only assigned on branches that draw, hence the Nothing check.
        If g IsNot Nothing Then g.Dispose()
        bmpScreen2.Dispose()
        Finally
        ImageProcessing = False
        End Try

    End Sub

    ''' <summary>
    ''' Only zeroes the two size outputs and reports success; no exposure, gain or offset is
    ''' applied.
    ''' </summary>
    Public Function TakeImage(ByVal iExposure As Integer, ByRef imgWidth As Integer, ByRef imgHeight As Integer, ByVal gain As Integer, ByVal offset As Integer) As Boolean

        imgWidth = 0 : imgHeight = 0
        Return True

    End Function

#Region " Kamera-Einstellungen "
    ''' <summary>
    ''' The chosen device is saved to device.xml, which Form1_Load restores on the next start.
    ''' </summary>
    Private Sub Device_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Device_Btn.Click
        Me.IcImagingControl1.ShowDeviceSettingsDialog()
        With Me.IcImagingControl1
            If .DeviceValid = True Then
                .SaveDeviceStateToFile("device.xml")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Property changes are saved only when a device is open.
    ''' </summary>
    Private Sub CamSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CamSetup.Click
        With Me.IcImagingControl1
            If .DeviceValid = True Then
                .ShowPropertyDialog()
                .SaveDeviceStateToFile("device.xml")
            End If
        End With
    End Sub

#End Region

End Class
