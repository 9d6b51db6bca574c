' Supplies payroll parameters for a date and, in most functions, an employee ID: the income tax
' rate, the non-taxable minimum, the dependant allowance, social insurance (VSAOI) employer and
' employee rates, residency-status values, and holiday and non-working-day checks. Fixed year
' tables are written into the code. Per-employee values come from single-row queries through
' Zalktis_DAL.DAL on AlgaRSSaraksts, AlgaGramatina, AlgaNeapliekMin and AlgaVSAOIStatuss, each
' matching the row whose DatumsNo..DatumsLidz period covers the date. The functions are Shared and
' need no call order; SarkanaDiena builds on Svetkudienas. Failures are logged and turned into 0,
' False or zeroed rates instead of being passed to the caller.
Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_Ex
Imports Zalktis.Zalktis_DB

Namespace Zalktis_Citi
''' <summary>
''' Algu aprēķina likmes un svētku dienas
''' </summary>
Class AlguLikmes
    ''' <summary>
    ''' Pair of social insurance rates returned by IegūtVSAOIlikmes, held as the literal figures
    ''' from its tables (for example 24.09 and 11) rather than as fractions.
    ''' </summary>
    Friend Structure VSAOILikmjuKomplekts
        ''' <summary>
        ''' Employee share; it is 0 for both board-member statuses, for NeApdrosināts, and after any
        ''' lookup error.
        ''' </summary>
        Friend VSAOIDarbaŅēmējaAktuālāLikme As Decimal
        ''' <summary>
        ''' Employer share; the error path of IegūtVSAOIlikmes zeroes it together with the employee
        ''' share.
        ''' </summary>
        Friend VSAOIDarbaDevējaAktuālāLikme As Decimal
    End Structure
#Region "      Funkcijas  "

    ''' <summary>
    ''' Rezidenta statuss apzime to, ka persona saņem algu ārvalstīs un netiek apliekta ar iedzīvotāju ienākumu nodokli
    ''' Atgriež šī statusa tips
    ''' </summary>
    Friend Shared Function RezidentaStatuss(ByVal Datums As Date,
                                            ByVal DarbinieksID As Integer) As Integer
        ' Reads the Tips column of one AlgaRSSaraksts row for the employee whose period contains
        ' Datums, and returns it as an Integer status, with 0 when nothing is found.
        Try

            ' Both bounds are compared as yyyyMMdd text. Because the width is fixed, this sorts
            ' the same as the dates themselves and ignores any time of day. The period is
            ' inclusive at both ends, so a row ending on Datums still matches. With TOP 1 and no
            ' ORDER BY, overlapping periods give whichever row the server returns first.
            Dim sSQL As String = " SELECT Top 1 Tips  " _
                                & "FROM AlgaRSSaraksts " _
                                & "WHERE PersonalID = " & DarbinieksID _
                                & " AND format(DatumsNo,'yyyyMMdd') <= '" & Datums.ToString("yyyyMMdd") & "' " _
                                & " AND FORMAT(DatumsLidz, 'yyyyMMdd') >= '" & Datums.ToString("yyyyMMdd") & "'"

            ' The first argument is a caller label passed along with the query.
            Dim resRezidentaStatuss = Zalktis_DAL.DAL.SelectScalar(" Function cls_Zalktis_Citi.RezidentaStatuss",
                                                           sSQL)

            ' An absent result is reported as status 0, which callers cannot tell apart from a
            ' stored Tips of 0.
            If IsNothing(resRezidentaStatuss) Then Return 0

            ' A value that CInt cannot convert raises here and is handled by the Catch below.
            Return CInt(resRezidentaStatuss)

        Catch ex As Exception
            ' The Catch logs the date and employee and has no Return, so the function then yields
            ' the Integer default 0, the same as for a missing row.
            WriterExceptionLogRecord(ex, "RezidentaStatuss;Datums" & Datums.ToShortDateString _
                                     & "; DarbinieksID:" & DarbinieksID, Logs.Channels.FileDbPaz)
        End Try
    End Function
    ''' <summary>
    ''' Neapliekamās summas samazinājums 
    ''' </summary>
    Friend Shared Function RezidentaStatussNeApliekMin(ByVal Datums As Date,
                                            ByVal DarbinieksID As Integer) As Decimal
        ' Same period lookup on AlgaRSSaraksts as RezidentaStatuss, but it returns the NeApliekMin
        ' column as a Decimal.
        Try

            Dim sSQL As String = " SELECT Top 1 NeApliekMin  " _
                                & "FROM AlgaRSSaraksts " _
                                & "WHERE PersonalID = " & DarbinieksID _
                                & " AND format(DatumsNo,'yyyyMMdd') <= '" & Datums.ToString("yyyyMMdd") & "' " _
                                & " AND FORMAT(DatumsLidz, 'yyyyMMdd') >= '" & Datums.ToString("yyyyMMdd") & "'"

            Dim resRezidentaStatuss = Zalktis_DAL.DAL.SelectScalar(" Function cls_Zalktis_Citi.RezidentaStatussNeapliekMin",
                                                           sSQL)

            ' With no matching row the amount is 0.
            If IsNothing(resRezidentaStatuss) Then Return 0

            ' CDec keeps any fractional part of the stored amount, unlike the CInt used for Tips.
            Return CDec(resRezidentaStatuss)

        Catch ex As Exception
            ' After logging, the function ends without a Return and so yields Decimal 0.
            WriterExceptionLogRecord(ex, "RezidentaStatussNeApliekMin;Datums" & Datums.ToShortDateString _
                                     & "; DarbinieksID:" & DarbinieksID, Logs.Channels.FileDbPaz)
        End Try
    End Function
    ''' <summary>
    ''' Neapliekamās apgādnieka summas samazinājums 
    ''' </summary>
    Friend Shared Function RezidentaStatussNeApliekApgad(ByVal Datums As Date,
                                            ByVal DarbinieksID As Integer) As Decimal
        ' Same period lookup on AlgaRSSaraksts, returning the NeApliekApgad column; it gives 0
        ' when nothing is found or on error.
        Try

            Dim sSQL As String = " SELECT Top 1 NeApliekApgad  " _
                                & "FROM AlgaRSSaraksts " _
                                & "WHERE PersonalID = " & DarbinieksID _
                                & " AND format(DatumsNo,'yyyyMMdd') <= '" & Datums.ToString("yyyyMMdd") & "' " _
                                & " AND FORMAT(DatumsLidz, 'yyyyMMdd') >= '" & Datums.ToString("yyyyMMdd") & "'"

            Dim resRezidentaStatuss = Zalktis_DAL.DAL.SelectScalar(" Function cls_Zalktis_Citi.RezidentaStatussNeApliekApgad",
                                                           sSQL)

            ' With no matching row the amount is 0.
            If IsNothing(resRezidentaStatuss) Then Return 0

            Return CDec(resRezidentaStatuss)

        Catch ex As Exception
            ' As in the sibling lookups, the logged failure falls through to the Decimal default
            ' 0.
            WriterExceptionLogRecord(ex, "RezidentaStatussNeApliekAPgad;Datums" & Datums.ToShortDateString _
                                     & "; DarbinieksID:" & DarbinieksID, Logs.Channels.FileDbPaz)
        End Try
    End Function
    ''' <summary>
    ''' Atgriež IIN likmi
    ''' </summary>
    ''' <param name="Datums"></param>
    Friend Shared Function IegūtIINlikmi(ByVal Datums As Date) As Decimal
        ' The income tax rate depends only on the calendar year; month and day are ignored.
        ' Branches are tried top to bottom and the first match wins, so 2013 returns 24, 2016
        ' returns 23 and 2025 returns 25.5.
        On Error GoTo Kluda

        Dim rezLikme As Decimal
        Dim AplikMin As Decimal


        ' Every year up to and including 2008 shares the rate 25.
        If Datums.Year <= 2008 Then
            rezLikme = 25
        ElseIf Datums.Year = 2009 Then
            rezLikme = 23
        ElseIf Datums.Year = 2010 Then
            rezLikme = 26
        ElseIf Datums.Year >= 2011 And Datums.Year <= 2012 Then
            rezLikme = 25
        ElseIf Datums.Year = 2013 Then
            rezLikme = 24
        ElseIf Datums.Year = 2014 Then
            rezLikme = 24
        ElseIf Datums.Year >= 2015 And Datums.Year <= 2018 Then
            rezLikme = 23
        ElseIf Datums.Year >= 2025 Then
            ' This branch is open-ended, so every year from 2025 on gets 25.5.
            rezLikme = 25.5

        Else
            ' Any year that none of the ranges above covers gets the rate 0.
            rezLikme = 0
        End If


        ' This Return ends the normal path so that it never runs into the Kluda label below.
        Return rezLikme


' Reached only through On Error GoTo Kluda; the error details go to the Kluda routine.
Kluda:
        '  Kļūdas:


        Kluda("Zalktis_Citi", _
                 "IegūtIINlikmi;Datums" & Datums.ToShortDateString, Erl(), Err.Number, Err.Source, Err.Description)
        Err.Clear()

        ' Returns whatever rezLikme held when the error occurred, which is 0 if it had not yet
        ' been assigned.
        Return rezLikme

    End Function
    ''' <summary>
    ''' Pārbauda vai ir iesniegta algas nodokļa grāmatiņa
    ''' </summary>
    Friend Shared Function IrIesniegtaAlgasNodGrāmatiņa(ByVal Datums As Date, _
                                              ByVal DarbinieksID As Integer) As Boolean
        ' Decides whether an employee has a tax book for the date. Up to 2017 it reads a
        ' per-employee text value under code "10030" and treats any nonzero number as True. From
        ' 2018 on it checks whether an AlgaGramatina row covers the date.
        On Error GoTo Kluda

        ' Ir iesniegta algas nodokļa grāmatiņa()

        Dim AplikMin As Decimal
        Dim Tekts As String
        Dim sSQL As String
        Dim resAlgaGramatinaID

        If Datums.Year <= 2017 Then

            ' Val reads the leading number from the text and yields 0 when the text does not start
            ' with one, which makes the answer False.
            AplikMin = Val(GetTekstsnoTabulasKlientaNotikums(DarbinieksID, "10030"))
            If AplikMin = 0 Then
                Return False
            Else
                Return True
            End If
        ElseIf Datums.Year >= 2018 Then
            ' Uses the same inclusive yyyyMMdd period comparison as the other lookups; only the
            ' existence of a row matters, not its ID.
            sSQL = " SELECT Top 1 AlgaGramatinaID  " _
                     & "FROM AlgaGramatina " _
                     & "WHERE PersonalID = " & DarbinieksID _
                     & " AND format(DatumsNo,'yyyyMMdd') <= '" & Datums.ToString("yyyyMMdd") & "' " _
                     & " AND FORMAT(DatumsLidz, 'yyyyMMdd') >= '" & Datums.ToString("yyyyMMdd") & "'"

            resAlgaGramatinaID = Zalktis_DAL.DAL.SelectScalar(" Function cls_Zalktis_Citi.IrIesniegtaAlgasNodGrāmatiņa",
                                                           sSQL)
            ' No covering row means no tax book for that date.
            If IsNothing(resAlgaGramatinaID) Then
                Return False
            Else
                Return True
            End If
        End If

        ' Exit Function keeps the normal path from falling into the error handler below.
        Exit Function
Kluda:
        ' Any error makes the answer False before it is logged.
        IrIesniegtaAlgasNodGrāmatiņa = False
        Kluda("Zalktis_Citi", _
                 "IegūtNeapliekmin;Datums" & Datums.ToShortDateString & "; DarbinieksID:" & DarbinieksID, Erl(), Err.Number, Err.Source, Err.Description)
        Err.Clear()


    End Function
    ''' <summary>
    ''' Atgriež neapliekamo minimumu kāds bija šajā gadā
    ''' </summary>
    Friend Shared Function IegūtNeapliekmin(ByVal Datums As Date, _
                                              ByVal DarbinieksID As Integer) As Decimal
        ' Non-taxable minimum: fixed amounts by year up to 2017, and from 2018 on a per-employee
        ' amount read from AlgaNeapliekMin for the period covering Datums. Branches are tried in
        ' order and the first match wins.
        On Error GoTo Kluda

        Dim AplikMin As Decimal
        Dim Tekts As String
        Dim sSQL As String
        Dim resNeApliekMin

        If Datums.Year <= 2006 Then
            AplikMin = 32
        ElseIf Datums.Year = 2007 Then
            AplikMin = 50
        ElseIf Datums.Year = 2008 Then
            AplikMin = 80
        ElseIf Datums >= #1/1/2009# And Datums < #7/1/2009# Then
            AplikMin = 90
        ElseIf Datums >= #7/1/2009# And Datums.Year <= 2010 Then
            AplikMin = 35
        ElseIf Datums.Year >= 2011 And Datums.Year <= 2013 Then
            AplikMin = 45
        ElseIf Datums.Year >= 2014 And Datums.Year <= 2016 Then
            AplikMin = 75
        ElseIf Datums.Year = 2017 Then
            AplikMin = 60
        ElseIf Datums.Year >= 2018 Then

            ' From 2018 the amount depends on the employee rather than the year: it is the
            ' AlgaNeapliekMinimums value of the row whose period covers the date.
            sSQL = " SELECT Top 1 AlgaNeapliekMinimums  " _
                                     & "FROM AlgaNeapliekMin " _
                                     & "WHERE PersonalID = " & DarbinieksID _
                                     & " AND format(DatumsNo,'yyyyMMdd') <= '" & Datums.ToString("yyyyMMdd") & "' " _
                                     & " AND FORMAT(DatumsLidz, 'yyyyMMdd') >= '" & Datums.ToString("yyyyMMdd") & "'"

            resNeApliekMin = Zalktis_DAL.DAL.SelectScalar(" Function cls_Zalktis_Citi.IegūtNeapliekmin",
                                                           sSQL)
            ' An employee with no covering row gets a minimum of 0.
            If IsNothing(resNeApliekMin) Then
                AplikMin = 0
            Else
                AplikMin = CDec(resNeApliekMin)
            End If


        Else
            ' This branch shows a message box and leaves AplikMin at its default 0, which is then
            ' returned.
            MessageBox.Show("Kļūda Function IegūtNeapliekmin")


        End If

        ' Returning here keeps normal execution out of the handler under Kluda.
        Return AplikMin

Kluda:
        ' On error the minimum is forced to 0 before it is logged and returned.
        AplikMin = 0
        Kluda("Zalktis_Citi", _
                 "IegūtNeapliekmin;Datums" & Datums.ToShortDateString & "; DarbinieksID:" & DarbinieksID, Erl(), Err.Number, Err.Source, Err.Description)
        Err.Clear()
        Return AplikMin


    End Function
    ''' <summary>
    ''' Atgriež neapliekamo apgādnieka pabalstu kāds ir jāpiemēro šajā gadā
    ''' </summary>
    Friend Shared Function IegūtNeapliekapg(ByVal Datums As Date) As Decimal
        ' The dependant allowance depends on the date alone, with no employee lookup. Branches are
        ' tried in order and the first match wins.
        On Error GoTo Kluda

        Dim AplikMin As Decimal = 0

        If Datums.Year <= 2004 Then
            AplikMin = 10.5
        ElseIf Datums.Year = 2005 Then
            AplikMin = 18
        ElseIf Datums.Year = 2006 Then
            AplikMin = 22
        ElseIf Datums.Year = 2007 Then
            AplikMin = 35
        ElseIf Datums.Year = 2008 Then
            AplikMin = 56
        ElseIf Datums.Year >= 2009 And Datums.Year <= 2010 Then
            AplikMin = 63
        ElseIf Datums.Year >= 2011 And Datums.Year <= 2012 Then
            AplikMin = 70
        ElseIf Datums.Year = 2013 And Datums.Month <= 6 Then
            AplikMin = 70
        ElseIf Datums.Year = 2013 And Datums.Month >= 7 Then
            AplikMin = 80
        ElseIf Datums.Year >= 2014 And Datums.Year <= 2015 Then
            AplikMin = 165
        ElseIf Datums.Year >= 2016 And Datums.Year <= 2017 Then
            AplikMin = 175
        ElseIf Datums.Year = 2018 Then
            AplikMin = 200
        ElseIf Datums.Year = 2019 Then
            AplikMin = 230
        ElseIf Datums.Year >= 2020 Then
            ' This branch is open-ended, so every year from 2020 on gets 250.
            AplikMin = 250
        Else
            ' This branch shows a message box and returns the initial 0.
            MessageBox.Show("Kļūda Function IegūtNeapliekapg")
        End If

        ' Returning here keeps normal execution out of the error handler.
        Return AplikMin
Kluda:
        ' On error the allowance is reset to 0, logged and returned.
        AplikMin = 0
        Kluda("Zalktis_Citi", _
                 "IegūtNeapliekapg;Datums" & Datums.ToShortDateString, Erl(), Err.Number, Err.Source, Err.Description)
        Err.Clear()
        Return AplikMin


    End Function
    ''' <summary>
    '''  VSAOI statusa veidi
    ''' </summary>
    Enum VSAOIpersona
        ''' <summary>
        ''' The first member is 0, which is also the value an unassigned VSAOIpersona variable
        ''' holds. IegūtVSAOIlikmes relies on this when no status row exists.
        ''' </summary>
        Vispārējais
        Pensionārs
        Izdienas_Pensonārs_Un_Invalīds_Spec_Pensionārs
        Vispārējais_Soda_Izciešanas_vieta
        Pensionārs_Soda_Izciešanas_vieta
        Valdes_loceklis
        ''' <summary>
        ''' The members above run from 0 to 6 in declaration order.
        ''' </summary>
        Pensionārs_Valdes_loceklis
        ''' <summary>
        ''' NeApdrosināts is set to 100 explicitly, so stored statuses 7 to 99 match no member and
        ''' reach Case Else in IegūtVSAOIlikmes.
        ''' </summary>
        NeApdrosināts = 100

    End Enum
    ''' <summary>
    ''' Atgriež VSAOI likmes
    ''' </summary>
    ''' <param name="Datums">Datums uz kuru Meklēt markeri un piemērojamo likmi</param>
    ''' <param name="DarbinieksID">Darbinieka identifikators</param>
    ''' <returns>VSAOI likmju komplekts VSAOILikmjuKomplekts strutkūra tips</returns>
    Friend Shared Function IegūtVSAOIlikmes(ByVal Datums As Date, _
                                                      ByVal DarbinieksID As Integer) As VSAOILikmjuKomplekts
        ' Reads the employee's StatussID from the AlgaVSAOIStatuss row covering Datums, then picks
        ' the employer and employee pair from the status and year tables below. Every Err.Raise in
        ' those tables jumps to the handler, which logs and returns both rates as 0.
        On Error GoTo Kluda

        Dim aktuālaLIkme As New VSAOILikmjuKomplekts
        Dim darbinieksVSAOI As VSAOIpersona
        Dim sSQL As String
        Dim DT As DataTable

        ' Both rates start at 0 and are overwritten only by a matching status and year branch.
        aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 0
        aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 0


        sSQL = "SELECT TOP 1 * FROM AlgaVSAOIStatuss WHERE PersonalID = " & DarbinieksID _
               & " AND format(DatumsNo,'yyyyMMdd') <= '" & Datums.ToString("yyyyMMdd") & "' " _
               & " AND FORMAT(DatumsLidz, 'yyyyMMdd') >= '" & Datums.ToString("yyyyMMdd") & "'"


        ' The caller label and query go to GetDataTable; the rows are read below.
        DT = DAL.GetDataTable("cls_Zalktis_Citi.IegūtVSAOIlikmes", _
                                sSQL)

        ' With TOP 1 the loop sees at most one row. If there is none, darbinieksVSAOI keeps its
        ' default 0, so an employee without a status row is priced as Vispārējais.
        For Each DR As System.Data.DataRow In DT.Rows
            ' StatussID is converted with CInt and stored into the enum variable. A value CInt
            ' cannot convert raises and ends in the zero-rate handler.
            darbinieksVSAOI = CInt(DR.Item("StatussID"))
        Next
        ' The rows are cleared once the status has been copied out.
        DT.Clear()

        ' For example, status 0 in 2019 gives employer 24.09 and employee 11, and status 1 in 2016
        ' gives 19.9 and 8.85.
        Select Case darbinieksVSAOI
            Case VSAOIpersona.Vispārējais
                ' The general status has rates from 2003 on; earlier years reach the Err.Raise in
                ' this branch.
                If Datums.Year >= 2003 And Datums.Year <= 2010 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 24.09
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 9
                ElseIf Datums.Year >= 2011 And Datums.Year <= 2013 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 24.09
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 11
                ElseIf Datums.Year >= 2014 And Datums.Year <= 2017 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 23.59
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 10.5
                ElseIf Datums.Year >= 2018 And Datums.Year <= 2020 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 24.09
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 11
                ElseIf Datums.Year >= 2021 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 23.59
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 10.5
                Else
                    ' Raising here goes through On Error to Kluda, so the caller receives two zero
                    ' rates rather than an exception.
                    Err.Raise(1000000, "Zalktis.cls_Zalktis_Citi.functionIegūtVSAOIlikmi", "Neesistējošais vērtība")
                End If


            ' Pensioner rates start in 2014; any earlier year raises and ends with zero rates.
            Case VSAOIpersona.Pensionārs
                If Datums.Year = 2014 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 20.16
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 8.96
                ElseIf Datums.Year = 2015 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 19.86
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 8.84
                ElseIf Datums.Year = 2016 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 19.9
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 8.85
                ElseIf Datums.Year = 2017 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 20.57
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 9.16
                ElseIf Datums.Year >= 2018 And Datums.Year <= 2020 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 21.31
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 9.56
                ElseIf Datums.Year >= 2021 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 20.77
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 9.25
                Else
                    Err.Raise(1000000, "Zalktis.cls_Zalktis_Citi.functionIegūtVSAOIlikmi", "Neesistējošais vērtība")
                End If

            ' Service pensioners and disability pensioners share one table, also starting in 2014.
            Case VSAOIpersona.Izdienas_Pensonārs_Un_Invalīds_Spec_Pensionārs
                If Datums.Year = 2014 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 21.79
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 9.69
                ElseIf Datums.Year = 2015 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 21.5
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 9.57
                ElseIf Datums.Year = 2016 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 21.51
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 9.57
                ElseIf Datums.Year = 2017 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 21.85
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 9.72
                ElseIf Datums.Year >= 2018 And Datums.Year <= 2020 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 22.52
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 10.12
                ElseIf Datums.Year >= 2021 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 21.94
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 9.76
                Else
                    Err.Raise(1000000, "Zalktis.cls_Zalktis_Citi.functionIegūtVSAOIlikmi", "Neesistējošais vērtība")
                End If
            ' The rates for a place of sentence start in 2014, with the same error path for
            ' earlier years.
            Case VSAOIpersona.Vispārējais_Soda_Izciešanas_vieta
                If Datums.Year = 2014 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 20.77
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 9.23
                ElseIf Datums.Year = 2015 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 20.5
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 9.13
                ElseIf Datums.Year = 2016 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 20.1
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 8.95
                ElseIf Datums.Year = 2017 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 19.89
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 8.85
                ElseIf Datums.Year >= 2018 And Datums.Year <= 2020 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 20.4
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 9.17
                ElseIf Datums.Year >= 2021 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 19.93
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 8.87
                Else
                    Err.Raise(1000000, "Zalktis.cls_Zalktis_Citi.functionIegūtVSAOIlikmi", "Neesistējošais vērtība")
                End If
            ' Pensioners at a place of sentence follow the same year ranges as the cases above.
            Case VSAOIpersona.Pensionārs_Soda_Izciešanas_vieta
                If Datums.Year = 2014 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 17.42
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 7.74
                ElseIf Datums.Year = 2015 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 16.88
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 7.51
                ElseIf Datums.Year = 2016 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 16.51
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 7.35
                ElseIf Datums.Year = 2017 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 16.98
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 7.56
                ElseIf Datums.Year >= 2018 And Datums.Year <= 2020 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 17.59
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 7.91
                ElseIf Datums.Year >= 2021 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 17.24
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 7.67
                Else
                    Err.Raise(1000000, "Zalktis.cls_Zalktis_Citi.functionIegūtVSAOIlikmi", "Neesistējošais vērtība")
                End If
            ' Board-member rates start in 2017 and carry no employee share in any year.
            Case VSAOIpersona.Valdes_loceklis
                If Datums.Year = 2017 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 26.84
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 0.00D
                ElseIf Datums.Year >= 2018 And Datums.Year <= 2020 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 27.73
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 0.00D
                ElseIf Datums.Year >= 2021 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 27.2
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 0.00D
                Else
                    Err.Raise(1000000, "Zalktis.cls_Zalktis_Citi.functionIegūtVSAOIlikmi", "Neesistējošais vērtība")
                End If
            ' Pensioner board members also start in 2017 with an employee share of 0.
            Case VSAOIpersona.Pensionārs_Valdes_loceklis
                If Datums.Year = 2017 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 24.54
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 0.00D
                ElseIf Datums.Year >= 2018 And Datums.Year <= 2020 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 25.5
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 0.00D
                ElseIf Datums.Year >= 2021 Then
                    aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 24.91
                    aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 0.00D
                Else
                    Err.Raise(1000000, "Zalktis.cls_Zalktis_Citi.functionIegūtVSAOIlikmi", "Neesistējošais vērtība")
                End If
            ' Uninsured employees get zero rates for every year, without raising an error.
            Case VSAOIpersona.NeApdrosināts
                aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 0
                aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 0

            Case Else
                ' Reached by a StatussID that matches no enum member; the handler then returns
                ' zero rates.
                Err.Raise(1000000, "Zalktis.cls_Zalktis_Citi.functionIegūtVSAOIlikmi", "Neesistējošais Case likme")

        End Select

        Return aktuālaLIkme
Kluda:
        ' Logs the date and employee before the rates are reset.
        Kluda("Zalktis_Citi", _
                "Function IegūtVSAOIlikmes;Datums" & Datums.ToShortDateString & ", DarbinieksID:" & DarbinieksID, Erl(), Err.Number, Err.Source, Err.Description)
        Err.Clear()
        ' Both rates are zeroed here because an error may have occurred after one of them was
        ' already set.
        aktuālaLIkme.VSAOIDarbaDevējaAktuālāLikme = 0
        aktuālaLIkme.VSAOIDarbaŅēmējaAktuālāLikme = 0
        Return aktuālaLIkme

    End Function
    ''' <summary>
    ''' Atgriež True ja datums ir svētku diena
    ''' </summary>
    Friend Shared Function Svetkudienas(ByVal Datums As Date) As Boolean
        ' Checks whether Datums is a public holiday. Fixed day-and-month holidays are matched in
        ' the Select, then a per-year list of single dates is checked. Weekends are not considered
        ' here; SarkanaDiena adds them.
        On Error GoTo Kluda
        'Atgriež iezīmi vai datums ir svētku diena

        Dim rez As Boolean = False
        ' Only the day and month are compared in this Select, so these holidays apply in every
        ' year except where a branch checks the year.
        Select Case Datums.ToString("dd\.MM")

            Case "01.01"
                'Gada svētki
                rez = True
            Case "01.05"
                'Gada svētki
                rez = True
            Case "04.05"
                'Gada svētki
                rez = True
            Case "23.06"
                'Gada svētki
                rez = True
            Case "24.06"
                'Gada svētki
                rez = True

            Case "18.11"
                'Gada svētki
                rez = True
            Case "24.12"
                'Gada svētki
                If Year(Datums) >= 2007 Then
                    rez = True
                End If
            Case "25.12"
                'Gada svētki
                rez = True
            Case "26.12"
                'Gada svētki
                rez = True
            Case "31.12"
                'Gada svētki
                rez = True

            Case Else
                rez = False
        End Select

        ' Each line from here can only set rez to True, never back to False, so their order does
        ' not matter. For example, 22.04.2019 falls to Case Else as False, then matches below and
        ' returns True.
        If Format(Datums, "dd\.MM\.yyyy") = "25.03.2005" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "27.03.2005" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "28.03.2005" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "14.04.2006" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "16.04.2006" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "17.04.2006" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "06.04.2007" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "08.04.2007" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "09.04.2007" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "21.03.2008" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "23.03.2008" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "24.03.2008" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "10.04.2009" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "12.04.2009" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "13.04.2009" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "02.04.2010" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "04.04.2010" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "05.04.2010" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "22.04.2011" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "24.04.2011" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "25.04.2011" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "06.04.2012" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "08.04.2012" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "09.04.2012" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "29.03.2013" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "31.03.2013" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "01.04.2013" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "18.04.2014" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "20.04.2014" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "21.04.2014" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "03.04.2015" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "05.04.2015" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "06.04.2015" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "25.03.2016" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "27.03.2016" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "28.03.2016" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "14.04.2017" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "16.04.2017" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "17.04.2017" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "30.03.2018" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "01.04.2018" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "02.04.2018" Then rez = True
        ' Par koncertdienu 09.07.2018
        If Datums.ToString("dd\.MM\.yyyy") = "09.07.2018" Then rez = True
        If Datums.ToString("dd\.MM\.yyyy") = "24.09.2018" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "19.04.2019" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "21.04.2019" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "22.04.2019" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "10.04.2020" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "12.04.2020" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "13.04.2020" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "02.04.2021" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "04.04.2021" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "05.04.2021" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "15.04.2022" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "17.04.2022" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "18.04.2022" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "07.04.2023" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "09.04.2023" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "10.04.2023" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "29.05.2023" Then rez = True
        ' Par koncertdienu
        If Format(Datums, "dd\.MM\.yyyy") = "10.07.2023" Then rez = True

        'Par Lieldienām
        If Format(Datums, "dd\.MM\.yyyy") = "29.03.2024" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "31.03.2024" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "01.04.2024" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "06.05.2024" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "18.04.2025" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "20.04.2025" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "21.04.2025" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "05.05.2025" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "03.04.2026" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "05.04.2026" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "06.04.2026" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "26.03.2027" Then rez = True
        If Format(Datums, "dd\.MM\.yyyy") = "28.03.2027" Then rez = True
        ' Beyond the last year listed here, only the fixed dates from the Select are recognised.
        If Format(Datums, "dd\.MM\.yyyy") = "29.03.2027" Then rez = True

        ' Returning here keeps normal execution out of the handler.
        Return rez
Kluda:
        'Tiek izdrukātas kļūdas


        Kluda("Zalktis_Citi", "Svetkudienas; Datums-" & Datums, Erl(), Err.Number, Err.Source, Err.Description)

        ' After an error, rez is returned as it stood when the error occurred.
        Err.Clear()

        Return rez
    End Function
    ''' <summary>
    ''' Funkcija atgriež iezīmi vai datums ir vai kāda ir sarkanā diena
    ''' </summary>
    Friend Shared Function SarkanaDiena(ByVal Datums As Date, ByVal asa As Integer) As Boolean
        ' asa is a day number within the month of Datums; only the year and month of Datums are
        ' used. The result is True when that day is a holiday according to Svetkudienas, or falls
        ' on a Saturday or Sunday.
        On Error GoTo Kluda
        Dim rez As Boolean = False

        ' DateSerial rolls a day that does not exist into a neighbouring month, so its Day no
        ' longer equals asa. With Datums in February 2023 and asa 30, it gives 2 March, 2 is not
        ' 30, and the result stays False. asa 0 gives the last day of the previous month, also
        ' False.
        If asa = DateSerial(Datums.Year, Datums.Month, asa).Day Then
            Datums = DateSerial(Datums.Year, Datums.Month, asa)

            ' VB Or evaluates all three tests, so Svetkudienas runs even for weekend dates.
            If Svetkudienas(Datums) Or Datums.DayOfWeek = DayOfWeek.Sunday Or Datums.DayOfWeek = DayOfWeek.Saturday Then
                rez = True
            Else
                rez = False
            End If
        End If
        Return rez
Kluda:
        ' An error logs only the function name and returns rez, which is False unless it was
        ' already set.
        Kluda("Zalktis_Citi", "SarkanaDiena", Erl(), Err.Number, Err.Source, Err.Description)
        Return rez
    End Function
#End Region

End Class

End Namespace
