Namespace Zalktis_Citi
''' <summary>
''' Builds and checks license passwords made from two license numbers (each 1–9999) and the version
''' numbers, written as two joined hex strings. Psw_ar_lic_datumu_veidosana inserts seven characters
''' that encode a license date after the first character. Iegut_Psw_No_psw_ar_lic_datumu removes
''' those characters again, and Iegut_Datumu_No_psw_ar_lic_datumu decodes the date. Derigalicence
''' reads the stored numbers and the dated password, compares the stripped password with psw and
''' then checks the date's age. Runtime errors go to ErrorSystem.Kluda, and the function returns an
''' empty or minimum value.
''' </summary>
Friend Class Licencēšana

    ''' <summary>
    ''' Same layout as psw, but the second hex part adds Build1, Major1 and Minor1 instead of Major1
    ''' plus Major1 times Minor1.
    ''' </summary>
    Friend Shared Function pswkri(ByVal Major1 As Integer, ByVal Minor1 As Integer, ByVal Build1 As Integer, ByVal x1 As Integer, ByVal x2 As Integer) As String
10:     On Error GoTo L0
20:     pswkri = ""
100:    If x1 > 0 And x2 > 0 And x1 <= 9999 And x2 <= 9999 Then
110:        pswkri = Trim(Hex(x2 ^ 2 * 2 + x1)) & Trim(Hex(x1 ^ 2 - x2 + Int(Major1) + Int(Minor1) + Int(Build1)))
130:
        End If
9010:   Exit Function

L0:
9050:   ErrorSystem.Kluda("Zalktis_Citi", "pswkri", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9060:   Err.Clear()
    End Function
    ''' <summary>
    ''' Like pswkri without the build number in the second hex part.
    ''' </summary>
    Friend Shared Function psw_vecais(ByVal Major1 As Integer, ByVal Minor1 As Integer, ByVal x1 As Integer, ByVal x2 As Integer) As String
10:     On Error GoTo L0
20:     psw_vecais = ""
100:    If x1 > 0 And x2 > 0 And x1 <= 9999 And x2 <= 9999 Then
110:        psw_vecais = Trim(Hex(x2 ^ 2 * 2 + x1)) & Trim(Hex(x1 ^ 2 - x2 + Int(Major1) + Int(Minor1)))
130:
        End If
9010:   Exit Function

L0:
9050:   ErrorSystem.Kluda("Zalktis_Citi", "psw_vecais", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9060:   Err.Clear()
    End Function
    ''' <summary>
    ''' The ^ operator gives a Double, which Hex rounds. Example: Major1=1, Minor1=0, LicNr1=10,
    ''' LicNr2=3 gives 3²·2+10=28, which is "1C", and 100−3+1+0=98, which is "62", so the result is
    ''' "1C62".
    ''' </summary>
    Friend Shared Function psw(ByVal Major1 As Integer, ByVal Minor1 As Integer, ByVal LicNr1 As Integer, ByVal LicNr2 As Integer) As String
        On Error GoTo L0
20:     psw = ""
100:    If LicNr1 > 0 And LicNr2 > 0 And LicNr1 <= 9999 And LicNr2 <= 9999 Then
110:        psw = Hex(LicNr2 ^ 2 * 2 + LicNr1).Trim & Hex(LicNr1 ^ 2 - LicNr2 + Major1 + Major1 * Minor1).Trim
130:
        End If
        Exit Function
L0:
19080:  ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "PSW", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9140:   Err.Clear()
        Return ""
    End Function

    ''' <summary>
    ''' Reverses the fixed positions of Psw_ar_lic_datumu_veidosana. For "12024964C62": d=35−20=15,
    ''' mn=12+15−24=3, g=2100−15−64=2021, and character 5 ("9") must equal the last digit of
    ''' 15+3+2021=2039. A mismatch, or non-digit text that throws, yields Date.MinValue.
    ''' </summary>
    Friend Shared Function Iegut_Datumu_No_psw_ar_lic_datumu(ByVal Psw_ar_lic_datumu As String) As Date
        On Error GoTo L0
50:     Iegut_Datumu_No_psw_ar_lic_datumu = Date.MinValue
60:
70:
80:
90:
99:     If Psw_ar_lic_datumu.Length < 8 Then Exit Function
100:    Dim d As Integer = 35 - Convert.ToInt32(Psw_ar_lic_datumu.Substring(1, 2))
110:    Dim mn As Integer = 12 + d - Convert.ToInt32(Psw_ar_lic_datumu.Substring(3, 2))
120:    Dim g As Integer = 2100 - d - Convert.ToInt32(Psw_ar_lic_datumu.Substring(6, 2))
130:    Dim DabūtotKontrollskaitli As Integer = Convert.ToInt32(Psw_ar_lic_datumu.Substring(5, 1))
140:    If DabūtotKontrollskaitli <> Convert.ToInt32((d + mn + g).ToString("0000").Substring(3)) Then
150:        Exit Function
        End If
        Return DateSerial(g, mn, d)

L0:
19080:  ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "Iegut_Datumu_No_psw_ar_lic_datumu", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9140:   Err.Clear()
        Return Date.MinValue
    End Function
    Friend Shared Function Iegut_Psw_No_psw_ar_lic_datumu(ByVal Psw_ar_lic_datumu As String) As String
10:     On Error GoTo L0

        Iegut_Psw_No_psw_ar_lic_datumu = ""
        If Psw_ar_lic_datumu.Length < 8 Then Exit Function

        ' Keeps the first character and everything from index 8, so "12024964C62" becomes "1C62".
        Dim s0 As String = Psw_ar_lic_datumu.Substring(0, 1)
        Dim s1 As String = Psw_ar_lic_datumu.Substring(8)
        Return s0 & s1

L0:
19080:  ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "Iegut_Psw_No_psw_ar_lic_datumu", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9140:   Err.Clear()
        Return ""
    End Function

    ''' <summary>
    ''' The signature uses psw's formula, so the stripped result can be compared with psw. For 15
    ''' March 2021: D=35−15 gives "20", M=12−3+15 gives "24", the check digit is the last digit of
    ''' 2039, "9", and the year field is 2100−2021−15, "64". With "1C62" this gives "12024964C62".
    ''' </summary>
    Friend Shared Function Psw_ar_lic_datumu_veidosana(ByVal Versija1 As Integer, ByVal Versija2 As Integer, ByVal licnr1 As Integer, ByVal licnr2 As Integer, ByVal LicDatums As Date) As String
        On Error GoTo L0
20:     Psw_ar_lic_datumu_veidosana = ""
40:     Dim LicDatumsPirmsTestments As Date = LicDatums
50:
60:
70:
80:
90:
100:    If Val(licnr1) > 0 And Val(licnr2) > 0 And Val(licnr1) <= 9999 And Val(licnr2) <= 9999 Then
110:        Dim Parrakstīšanāskods As String = Trim(Hex(CInt(Val(licnr2)) ^ 2 * 2 + CInt(Val(licnr1)))) & Trim(Hex(CInt(Val(licnr1) ^ 2) - licnr2 + Int(Versija1) + Int(Versija1) * Int(Versija2)))
200:
            '----------------------------------------
220:
230:        Dim D As String = (35 - LicDatumsPirmsTestments.Day).ToString("00")
240:
250:        Dim M As String = (12 - LicDatumsPirmsTestments.Month + LicDatumsPirmsTestments.Day).ToString("00")
260:
270:        Dim God As String = (LicDatumsPirmsTestments.Day + LicDatumsPirmsTestments.Month + LicDatumsPirmsTestments.Year).ToString("0000").Substring(3)
280:
290:        Dim Kontrollskaitlis As String = (2100 - LicDatumsPirmsTestments.Year - LicDatumsPirmsTestments.Day).ToString("00")
300:        Psw_ar_lic_datumu_veidosana = Parrakstīšanāskods.Substring(0, 1) & D & M & God & Kontrollskaitlis & Parrakstīšanāskods.Substring(1)
310:
        End If
        ' Dates outside 2012–2050 give an empty string even though the password was already built.
        ' Inside that range every two-digit field stays exactly two digits, which the
        ' fixed-position decoding relies on.
        If LicDatumsPirmsTestments.Year > 2050 Or LicDatumsPirmsTestments.Year < 2012 Then Return ""
        '-------------------------------------------------------------

Ex:     Exit Function
L0:
19080:  ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "Psw_ar_lic_datumu_veidosana", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9140:   Err.Clear()
9150:   Return ""
    End Function

    ''' <summary>
    ''' Returns True only when the stored dated password matches the stored license numbers and its
    ''' date lies within the allowed window.
    ''' </summary>
    Friend Shared Function Derigalicence() As Boolean
        Dim p1 As String
        Dim p2 As String
        Dim p11 As String
10:     On Error GoTo L0
30:
40:
        p11 = ""
50:     p1 = ""
60:     p2 = ""
400:    Derigalicence = False

620:    p1 = GetSetting("Quarevel", "Zalktis", My.Application.Info.Version.Major.ToString("0000") & My.Application.Info.Version.Minor.ToString("0000") & "1", "")
621:    p2 = GetSetting("Quarevel", "Zalktis", My.Application.Info.Version.Major.ToString("0000") & My.Application.Info.Version.Minor.ToString("0000") & "2", "")
622:    p11 = GetSetting("Quarevel", "Zalktis", My.Application.Info.Version.Major.ToString("0000") & My.Application.Info.Version.Minor.ToString("0000") & "3", "")
        ' Out-of-range numbers become 0, for which psw returns an empty string.
        If Val(p1) < 0 Then p1 = "0"
        If Val(p2) < 0 Then p2 = "0"
        If Val(p1) > 9999 Then p1 = "0"
        If Val(p2) > 9999 Then p2 = "0"

625:    If Iegut_Psw_No_psw_ar_lic_datumu(p11) = psw(My.Application.Info.Version.Major, My.Application.Info.Version.Minor, CInt(Val(p1)), CInt(Val(p2))) And p11 <> "" Then
630:        Derigalicence = True
640:
        End If
690:    If DateDiff(DateInterval.Month, Iegut_Datumu_No_psw_ar_lic_datumu(p11), Now) <= 60 And DateDiff(DateInterval.Month, Iegut_Datumu_No_psw_ar_lic_datumu(p11), Now) >= 0 And Iegut_Datumu_No_psw_ar_lic_datumu(p11).Year <= 2019 Then
700:        Exit Function
        End If
        ' Passwords dated 2019 or earlier stay valid for 60 months, later ones for 36. DateDiff
        ' counts month boundaries, so a future date or a failed decode (Date.MinValue) falls
        ' through to False. Exit Function keeps the comparison result.
        If DateDiff(DateInterval.Month, Iegut_Datumu_No_psw_ar_lic_datumu(p11), Now) <= 36 And DateDiff(DateInterval.Month, Iegut_Datumu_No_psw_ar_lic_datumu(p11), Now) >= 0 And Iegut_Datumu_No_psw_ar_lic_datumu(p11).Year >= 2020 Then
710:        Exit Function
        End If
720:    Derigalicence = False
730:
Ex:     Exit Function

L0:
9050:   ErrorSystem.Kluda("Zalktis_Citi", "Derigalicence", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9060:   Err.Clear()
    End Function
End Class
End Namespace
