' Writes one row of the Alga table and one row of the Nealga table through the shared DBcnn
' connection, choosing between UPDATE and INSERT by first counting rows that carry the given ID.
' Both methods build their SQL as plain text. Amounts go through Dažādi.xmlCiparuParbaude,
' booleans become 1 or 0, text goes through Dažādi.sql_txt and dates become #MM/dd/yyyy 03:00:00
' PM# literals. Each method returns the ID of the row it touched, the @@IDENTITY value after an
' insert, or -1 when any step raises an error. Errors are caught with On Error, logged through
' ErrorSystem.Kluda with the numeric label reached, and then cleared, so callers only ever see the
' -1.
Imports System.Data.OleDb
Imports VistaDB
Imports Zalktis.Zalktis_Library
Imports System.Runtime.CompilerServices

Namespace Zalktis_DB
Partial Friend Class DatuIevade

#Region "Personali"

#Region "Dazadi"

    ''' <summary>
    ''' Writes the Alga row keyed by AlgaID from the given figures; KlientsID goes into the
    ''' PersonalID column, and AvotsName is used only in the error log text. Returns AlgaID when a
    ''' row with that ID already exists, the new identity after an insert, or -1 on any error.
    ''' </summary>
    Friend Shared Function AddAlga(ByVal AvotsName As String, ByVal AlgaID As Integer, ByVal AlgassarakstsID As Integer, ByVal KlientsID As Integer, ByVal Faktdiena As Decimal, ByVal Plandiena As Decimal, ByVal Faktalgasdiena As Decimal,
                                  ByVal Planalgasdiena As Decimal, ByVal Faktstunda As Decimal, ByVal Faktalgasstunda As Decimal, ByVal Planalgasstunda As Decimal, ByVal Piemaksa As Decimal, ByVal PiemaksaNakts As Decimal,
                                  ByVal PiemaksaVirsSt As Decimal, ByVal Atvalin As Decimal, ByVal Slimiba As Decimal, ByVal neapliekmin As Decimal, ByVal Neapliekinval As Decimal, ByVal Neapliekapg As Decimal, ByVal Socnemlikme As Decimal,
                                  ByVal Socdevlikme As Decimal, ByVal Socnem As Decimal, ByVal Socdev As Decimal, ByVal IIn As Decimal, ByVal Atvilkumi As Decimal, ByVal Avanss As Decimal, ByVal NeapliekIen As Decimal, ByVal IINLikme As Decimal,
                                   ByVal Neapliekpolrep As Decimal, ByVal Neaplieknacpretkd As Decimal, AttaisnotieIzdev As Decimal, ByVal Iempensijuf As Decimal, ByVal Neapliekiempensijuf As Decimal,
                                 ByVal Citiienakumi As Decimal, ByVal IrIesniegtaAlgasGramatina As Boolean, ByVal IrIesniegtsIesniegumsAtbrNo20 As Boolean, ByVal AutomatisksAlguNodAprekins As Boolean, ByVal RezidentaStatuss As Integer) As Integer
10:
        ' From here any runtime error jumps to Err_. The numeric labels let Erl() report how far
        ' the method got; for example, a failure inside the UPDATE's ExecuteNonQuery reports 1171,
        ' because that is the last label passed.
        On Error GoTo Err_

20:
        ' Holds the full UPDATE or INSERT text before it is assigned to the command.
        Dim tmp As String
        ' Receives the COUNT(*) result that decides which branch runs.
        Dim tmp_nr As Decimal
        ' Starts at -1, so the value stays a failure marker until one of the branches below
        ' overwrites it.
        Dim Atgriezt As Integer = -1
100:

110:
150:
        ' Each amount below is replaced by the value Dažādi.Apalot returns before any SQL is
        ' built, so the UPDATE and the INSERT store the same processed figures; Faktdiena,
        ' Plandiena, Faktstunda and Planalgasstunda are not passed through it and reach the SQL as
        ' given.
        Planalgasdiena = Zalktis.Zalktis_Citi.Dažādi.Apalot(Planalgasdiena)
        Faktalgasdiena = Zalktis.Zalktis_Citi.Dažādi.Apalot(Faktalgasdiena)

        Faktalgasstunda = Zalktis.Zalktis_Citi.Dažādi.Apalot(Faktalgasstunda)
        Piemaksa = Zalktis.Zalktis_Citi.Dažādi.Apalot(Piemaksa)
        PiemaksaNakts = Zalktis.Zalktis_Citi.Dažādi.Apalot(PiemaksaNakts)
        PiemaksaVirsSt = Zalktis.Zalktis_Citi.Dažādi.Apalot(PiemaksaVirsSt)
        Atvalin = Zalktis.Zalktis_Citi.Dažādi.Apalot(Atvalin)
        Slimiba = Zalktis.Zalktis_Citi.Dažādi.Apalot(Slimiba)
        neapliekmin = Zalktis.Zalktis_Citi.Dažādi.Apalot(neapliekmin)
        Neapliekinval = Zalktis.Zalktis_Citi.Dažādi.Apalot(Neapliekinval)
        Neapliekapg = Zalktis.Zalktis_Citi.Dažādi.Apalot(Neapliekapg)
        Socnemlikme = Zalktis.Zalktis_Citi.Dažādi.Apalot(Socnemlikme)
        Socdevlikme = Zalktis.Zalktis_Citi.Dažādi.Apalot(Socdevlikme)
        Socnem = Zalktis.Zalktis_Citi.Dažādi.Apalot(Socnem)
        Socdev = Zalktis.Zalktis_Citi.Dažādi.Apalot(Socdev)
        IIn = Zalktis.Zalktis_Citi.Dažādi.Apalot(IIn)
        Atvilkumi = Zalktis.Zalktis_Citi.Dažādi.Apalot(Atvilkumi)
        Avanss = Zalktis.Zalktis_Citi.Dažādi.Apalot(Avanss)
        NeapliekIen = Zalktis.Zalktis_Citi.Dažādi.Apalot(NeapliekIen)
        IINLikme = Zalktis.Zalktis_Citi.Dažādi.Apalot(IINLikme)
        Neapliekpolrep = Zalktis.Zalktis_Citi.Dažādi.Apalot(Neapliekpolrep)

        Neaplieknacpretkd = Zalktis.Zalktis_Citi.Dažādi.Apalot(Neaplieknacpretkd)

        AttaisnotieIzdev = Zalktis.Zalktis_Citi.Dažādi.Apalot(AttaisnotieIzdev)

        Iempensijuf = Zalktis.Zalktis_Citi.Dažādi.Apalot(Iempensijuf)
        Neapliekiempensijuf = Zalktis.Zalktis_Citi.Dažādi.Apalot(Neapliekiempensijuf)

        Citiienakumi = Zalktis.Zalktis_Citi.Dažādi.Apalot(Citiienakumi)
170:
        ' The command runs on the shared DBcnn connection, which must already be open for
        ' ExecuteScalar to succeed; Using disposes the command when the block ends normally.
        Using Cmd As New OleDb.OleDbCommand("", DBcnn)
1000:

            'Parbauda vai noraditais ieraksts eksiste. Ja eksiste, tad izmaina ierakstu, ja neeksiste, tad pieliek jaunu ierakstu

1020:
            ' AlgaID is an Integer, so concatenating it gives a bare numeric literal; an ID with
            ' no matching row, such as 0, yields a count of 0 and falls through to the INSERT
            ' branch.
            cmd.CommandText = "SELECT COUNT(*) FROM Alga WHERE AlgaID = " & AlgaID ' Iegūst funkcijas atgriezto vērtību
1030:
            ' ExecuteScalar returns the count as an object, and CDec converts it to the Decimal
            ' compared below.
            tmp_nr = CDec(cmd.ExecuteScalar())

1040:

            ' Any count above zero takes this path, so if several rows shared the ID, the WHERE
            ' clause would rewrite all of them.
            If tmp_nr > 0 Then ' Veic maiņas, ja tāds Ieraksts eksiste

1050:
                ' Every column but the key is overwritten. Numurs and Planstunda are not in this
                ' list, so an update leaves their stored values as they were. Booleans are written
                ' as 1 or 0 and RezidentaStatuss as its integer value.
                tmp = "UPDATE Alga SET  AlgassarakstsID = " & AlgassarakstsID & _
                                ",  PersonalID = " & KlientsID & _
                                ",  Faktdiena = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Faktdiena) & _
                                ",  Plandiena = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Plandiena) & _
                                ",  Faktalgasdiena = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Faktalgasdiena) & _
                                ",  Planalgasdiena = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Planalgasdiena) & _
                                ",  Faktstunda = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Faktstunda) & _
                                ",  Faktalgasstunda = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Faktalgasstunda) & _
                                ",  Planalgasstunda = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Planalgasstunda) & _
                                ",  Piemaksa = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Piemaksa) & _
                                ",  Piemaksanakts = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(PiemaksaNakts) & _
                                ",  Piemaksavirsst = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(PiemaksaVirsSt) & _
                                ",  Atvalin = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Atvalin) & _
                                ",  Slimiba = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Slimiba) & _
                                ",  Neapliekmin = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(neapliekmin) & _
                               ",  Neapliekinval = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Neapliekinval) & _
                               ",  Neapliekapg = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Neapliekapg) & _
                               ",  Socnemlikme = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Socnemlikme) & _
                               ",  Socdevlikme = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Socdevlikme) & _
                               ",  Socnem = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Socnem) & _
                               ",  Socdev = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Socdev) & _
                               ",  Iin = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(IIn) & _
                               ",  Atvilkumi = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Atvilkumi) & _
                               ",  Avanss = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Avanss) & _
                               ",  NeapliekIen = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(NeapliekIen) & _
                               ",  Iinlikme = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(IINLikme) & _
                               ",  Neapliekpolrep = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Neapliekpolrep) & _
                               ",  Neaplieknacpretkd = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Neaplieknacpretkd) & _
                               ",  Attaisnotieizdev = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(AttaisnotieIzdev) & _
                               ",  Iempensijuf = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Iempensijuf) & _
                               ",  Neapliekiempensijuf = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Neapliekiempensijuf) & _
                               ",  Citiienakumi = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Citiienakumi) & _
                               ",  IrIesniegtaAlgasGramatina = " & If(IrIesniegtaAlgasGramatina, 1, 0) & _
                               ",  IrIesniegtsIesniegumsAtbrNo20 = " & If(IrIesniegtsIesniegumsAtbrNo20, 1, 0) & _
                               ",  AutomatisksAlguNodAprekins = " & If(AutomatisksAlguNodAprekins, 1, 0) & _
                               ",  RezidentaStatuss = " & RezidentaStatuss & _
                                "  WHERE AlgaID = " & AlgaID

1160:
                ' Set before the statement runs; if ExecuteNonQuery then fails, the handler
                ' replaces it with -1.
                Atgriezt = AlgaID

1170:
                cmd.CommandText = tmp
1171:
                ' The returned row count is not checked, so success here means only that no
                ' exception was raised.
                cmd.ExecuteNonQuery()

1080:
            Else ' Ieliek jaunu ierakstu

1090:
                ' The column list and the VALUES list must line up one to one. Numurs and
                ' Planstunda receive a literal 0 written inline rather than a parameter of this
                ' method. AlgaID is not in the list, so the key is left for the database to assign
                ' and is read back afterwards.
                tmp = "INSERT INTO Alga (AlgassarakstsID, PersonalID, Numurs, Faktdiena, " & _
                             " Plandiena, Faktalgasdiena, Planalgasdiena, Faktstunda, Planstunda, " & _
                             " Faktalgasstunda, Planalgasstunda, Piemaksa, Piemaksanakts, " & _
                             " Piemaksavirsst, Atvalin, Slimiba, Neapliekmin, Neapliekinval, " & _
                             " Neapliekapg, Socnemlikme, Socdevlikme, Socnem, Socdev, Iin, " & _
                             " Atvilkumi, Avanss, NeapliekIen, Iinlikme, Neapliekpolrep, " & _
                             " Neaplieknacpretkd, Attaisnotieizdev, Iempensijuf, " & _
                             " Neapliekiempensijuf, Citiienakumi, IrIesniegtaAlgasGramatina, " & _
                             " IrIesniegtsIesniegumsAtbrNo20, AutomatisksAlguNodAprekins, " & _
                             " RezidentaStatuss) " & _
                             "VALUES(" & AlgassarakstsID & ", " & KlientsID & ",0, " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Faktdiena) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Plandiena) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Faktalgasdiena) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Planalgasdiena) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Faktstunda) & ", 0, " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Faktalgasstunda) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Planalgasstunda) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Piemaksa) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(PiemaksaNakts) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(PiemaksaVirsSt) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Atvalin) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Slimiba) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(neapliekmin) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Neapliekinval) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Neapliekapg) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Socnemlikme) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Socdevlikme) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Socnem) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Socdev) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(IIn) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Atvilkumi) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Avanss) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(NeapliekIen) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(IINLikme) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Neapliekpolrep) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Neaplieknacpretkd) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(AttaisnotieIzdev) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Iempensijuf) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Neapliekiempensijuf) & ", " & _
                             Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Citiienakumi) & ", " & _
                             If(IrIesniegtaAlgasGramatina, 1, 0) & ", " & _
                             If(IrIesniegtsIesniegumsAtbrNo20, 1, 0) & ", " & _
                             If(AutomatisksAlguNodAprekins, 1, 0) & ", " & _
                             RezidentaStatuss & "  )"

1110:
                ' The same command object is reused, so the identity query below runs on the same
                ' connection as this INSERT.
                cmd.CommandText = tmp

1120:
                cmd.ExecuteNonQuery()

1130:
                ' @@IDENTITY reports the last identity value generated on this connection, which
                ' is why it must run right after the INSERT and before any other insert on DBcnn.
                cmd.CommandText = "SELECT @@IDENTITY"
1140:
                ' The scalar comes back as an object and is converted implicitly to Integer; an
                ' inserted row that received identity 58 makes the method return 58.
                Atgriezt = cmd.ExecuteScalar()
1150:

            End If

2260:
        End Using

9000:
        ' Reached only without an error: AlgaID for an update, or the fresh identity for an
        ' insert.
        AddAlga = Atgriezt

        ' Leaves before the handler, which would otherwise run and overwrite the result with -1.
        Exit Function

' On Error target: sets the result to -1, logs the failure and clears the error, so nothing
' propagates to the caller.
Err_:

10000:
        AddAlga = -1

9050:
        ' The message carries AvotsName and AlgaID, and Erl() gives the last numeric label passed,
        ' which identifies the failing step.
        Zalktis.Zalktis_Citi.ErrorSystem.Kluda("cls_Zalktis_DB", "AddAlga; AvotsName:" & AvotsName & "; AlgaID:" & AlgaID, Erl(), Err.Number, Err.Source, Err.Description)

9060:
        ' Clearing Err means no pending error remains after the function returns -1.
        Err.Clear()

    End Function

    ''' <summary>
    ''' Follows the same count-then-write pattern as AddAlga for the Nealga table keyed by NealgaID,
    ''' with four date columns and one text column alongside the amounts. Returns NealgaID, the new
    ''' identity, or -1 on error.
    ''' </summary>
    Friend Shared Function AddNealga(ByVal NealgaID As Integer, ByVal PersonalID As Integer, ByVal Kods As Integer, ByVal KodsTeksts As String,
                                ByVal Atskaitesdatums As Date, ByVal Periodsno As Date, ByVal PeriodsLidz As Date, ByVal Izmdatums As Date,
                                ByVal Ienemums As Decimal, ByVal Neapliekien As Decimal, ByVal Neapliekmin As Decimal, ByVal Atvieglapgad As Decimal,
                                ByVal Papildatvieglkods As Integer, ByVal Papildatvieglsumma As Decimal, ByVal Vsaoisumma As Decimal, ByVal Iemprivpensfondos As Decimal,
                                ByVal Dzivibasapdrospremijaaruzkraj As Decimal, ByVal Dzivibasapdrospremijabezuzkraj As Decimal, ByVal izdevumi As Decimal,
                                ByVal Ienakumsnokurarekina As Decimal, ByVal IIN As Decimal) As Integer

10:
        ' Errors jump to Err_, and Erl() later reports the last numeric label reached.
        On Error GoTo Err_
20:
        Dim tmp As String
        Dim tmp_nr As Decimal
        ' Starts at -1, so the value stays a failure marker until one of the branches below
        ' overwrites it.
        Dim Atgriezt As Integer = -1
100:

110:
170:
        ' The command is created without Using, so it is disposed explicitly both after the branch
        ' and in the error handler.
        Dim Cmd As New OleDb.OleDbCommand("", DBcnn)

1010:

        'Parbauda vai noraditais ieraksts eksiste. Ja eksiste, tad izmaina ierakstu, ja neeksiste, tad pieliek jaunu ierakstu

1030:
        ' A NealgaID with no row, such as 0, gives a count of 0 and leads to the INSERT branch.
        cmd.CommandText = "SELECT COUNT(*) FROM Nealga WHERE NealgaID = " & NealgaID ' Iegūst funkcijas atgriezto vērtību
1040:
        tmp_nr = CDec(cmd.ExecuteScalar())

1050:

        ' Any positive count chooses the UPDATE, which rewrites every row matching NealgaID.
        If tmp_nr > 0 Then ' Veic maiņas, ja tāds Ieraksts eksiste

1060:
            ' KodsTeksts is passed through Dažādi.sql_txt and wrapped in single quotes. The
            ' slashes in each date format are escaped so the current culture's date separator is
            ' not substituted, and every date gets the same fixed 03:00:00 PM time inside #...#;
            ' month 3, day 5 is written with 03 first, then 05. Unlike AddAlga, the amounts here
            ' are not passed through Apalot first.
            tmp = "UPDATE Nealga SET " & _
                     " PersonalID=" & PersonalID & ", " & _
                     " Kods=" & Kods & ", " & _
                     " KodsTeksts='" & Zalktis.Zalktis_Citi.Dažādi.sql_txt(KodsTeksts) & "', " & _
                     " Atskaitesdatums = #" & Atskaitesdatums.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, " & _
                     " Periodsno = #" & Periodsno.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, " & _
                     " Periodslidz = #" & PeriodsLidz.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, " & _
                     " Izmdatums = #" & Izmdatums.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, " & _
                     " Ienemums = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Ienemums) & ", " & _
                     " Neapliekien = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Neapliekien) & ", " & _
                     " Neapliekmin = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Neapliekmin) & ", " & _
                     " Atvieglapgad = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Atvieglapgad) & ", " & _
                     " Papildatvieglkods = " & Papildatvieglkods & ", " & _
                     " Papildatvieglsumma = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Papildatvieglsumma) & ", " & _
                     " Vsaoisumma = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Vsaoisumma) & ", " & _
                     " Iemprivpensfondos = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Iemprivpensfondos) & ", " & _
                     " Dzivibasapdrospremijaaruzkraj = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Dzivibasapdrospremijaaruzkraj) & ", " & _
                     " Dzivibasapdrospremijabezuzkraj= " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Dzivibasapdrospremijabezuzkraj) & ", " & _
                     " Izdevumi = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(izdevumi) & ", " & _
                     " Ienakumsnokurarekina = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Ienakumsnokurarekina) & ", " & _
                     " Iin = " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(IIN) & _
                     " WHERE NealgaID = " & NealgaID
1072:
            ' Set before the statement runs; the handler resets it to -1 if the UPDATE fails.
            Atgriezt = NealgaID
1073:
            cmd.CommandText = tmp
1074:
            ' The returned row count is ignored; only an exception marks failure.
            cmd.ExecuteNonQuery()

1080:
        Else ' Ieliek jaunu ierakstu

1090:
            ' NealgaID is left out of the column list, and each value follows the column order
            ' exactly, with the dates in the same #MM/dd/yyyy 03:00:00 PM# form as the UPDATE.
            tmp = "INSERT INTO Nealga (PersonalID, Kods, KodsTeksts, Atskaitesdatums, Periodsno, Periodslidz, " & _
                     " Izmdatums, Ienemums, Neapliekien, Neapliekmin, Atvieglapgad, Papildatvieglkods, " & _
                     " Papildatvieglsumma,  Vsaoisumma, Iemprivpensfondos, Dzivibasapdrospremijaaruzkraj, " & _
                     " Dzivibasapdrospremijabezuzkraj,  Izdevumi, Ienakumsnokurarekina, Iin) " & _
                     "VALUES(" & PersonalID & "," & _
                     Kods & ",'" & Zalktis.Zalktis_Citi.Dažādi.sql_txt(KodsTeksts) & "',#" & Atskaitesdatums.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#,#" & _
                     Periodsno.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#,#" & PeriodsLidz.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#,#" & _
                     Izmdatums.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#," & _
                     Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Ienemums) & "," & _
                     Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Neapliekien) & "," & _
                     Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Neapliekmin) & "," & _
                     Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Atvieglapgad) & "," & _
                     Papildatvieglkods & "," & _
                     Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Papildatvieglsumma) & "," & _
                     Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Vsaoisumma) & "," & _
                     Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Iemprivpensfondos) & "," & _
                     Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Dzivibasapdrospremijaaruzkraj) & "," & _
                     Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Dzivibasapdrospremijabezuzkraj) & "," & _
                     Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(izdevumi) & "," & _
                     Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Ienakumsnokurarekina) & "," & _
                     Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(IIN) & _
                     ")"
1100:
            cmd.CommandText = tmp

1120:
            cmd.ExecuteNonQuery()

1130:
            ' Runs on the same connection immediately after the INSERT, so it returns the identity
            ' that the INSERT just generated.
            cmd.CommandText = "SELECT @@IDENTITY"
1140:
            ' Implicit conversion of the @@IDENTITY result to Integer gives the return value.
            Atgriezt = cmd.ExecuteScalar()
1150:

        End If

2260:
        ' Disposes the command on the success path; the handler below covers the error path.
        cmd.Dispose()

9000:
        ' NealgaID for an update, or the new identity for an insert.
        AddNealga = Atgriezt

        ' Keeps successful runs from falling into the handler and returning -1.
        Exit Function

Err_:

10000:
        ' Any failure, whether in the count, the write or the identity read, makes the result -1.
        AddNealga = -1
        ' The Nothing check covers an error raised before Cmd was assigned.
        If Cmd IsNot Nothing Then Cmd.Dispose()

9050:
        ' The log includes NealgaID and tmp_nr, the COUNT result, which is still 0 if the failure
        ' came before the count was read.
        Zalktis.Zalktis_Citi.ErrorSystem.Kluda("cls_Zalktis_DB", "AddNealga;NealgaID:" & NealgaID & " ;tmp:" & tmp_nr, Erl(), Err.Number, Err.Source, Err.Description)

9060:
        ' Clears the error so the caller receives only the -1 result.
        Err.Clear()
    End Function

#End Region
#End Region

End Class
End Namespace
