Imports System.ComponentModel.DataAnnotations
Imports System.Data.OleDb
Imports System.IO
Imports System.Reflection
Imports Newtonsoft.Json
Imports System.Net.Http
Imports VistaDB.Provider
Imports Zalktis_Library

''' <summary>
''' Creates, compacts and fills the embedded VistaDB company and document databases, imports legacy
''' Access data, and stores files and key-value settings in the support database. Every method logs
''' its own exceptions and reports failure through its return value rather than by throwing.
''' </summary>
Public Class Zalktis_ZDB


    ''' <summary>
    ''' Runs one SQL text as given against the document database and reports whether any row was
    ''' affected. Errors are logged and returned as False.
    ''' </summary>
    Friend Shared Function CRUD_Zaldoc(ByVal sql As String) As Boolean
        ' Everything from building the path to running the statement sits in this Try. A failure
        ' at any step, including Globals.DBcnn being Nothing, is logged with "CRUD:" and the full
        ' SQL text, and the method then ends at the final Return False.
        Try
            ' The document database path is the main DataSource with "Doc" appended. For example,
            ' "Data.vdb" becomes "Data.vdbDoc".
            Dim dbPath As String = Globals.DBcnn.DataSource & "Doc"
            ' Exclusive mode means the open fails while any other connection holds this file, and
            ' that failure is returned as False.
            Dim connectionString As String = $"Data Source = '{dbPath}';Open Mode = ExclusiveReadWrite;"

            ' The connection is disposed when this block is left, also through the Return True
            ' inside it. The exclusive hold on the document file therefore ends before the caller
            ' gets the result, and the next call can open the file again.
            Using conn As New VistaDBConnection(connectionString)
                ' The command is created before the connection opens and gets its Connection only
                ' afterwards. Both are disposed together when the nested blocks end.
                Using cmd As New VistaDBCommand()
                    ' The open comes before the command is wired up. A file held by another
                    ' connection fails at this point, and no SQL is attempted.
                    conn.Open()
                    cmd.Connection = conn
                    ' The text runs exactly as passed, with no parameters. Any values embedded in
                    ' it must already be quoted and escaped by the caller, for example with
                    ' apostrophes doubled the way ExportDataFromAccessToVistaDB does it.
                    cmd.CommandText = sql
                    ' ExecuteNonQuery reports how many rows the statement changed. For example, a
                    ' DELETE that matches 3 rows gives 3 and the method returns True; a DELETE
                    ' that matches none gives 0 and falls through to False.
                    Dim affectedRows As Integer = cmd.ExecuteNonQuery()
                    ' True only when at least one row changed. An UPDATE or DELETE that matches
                    ' nothing returns False, the same as an exception.
                    If affectedRows > 0 Then
                        ' Returning from inside both Using blocks still disposes the command and
                        ' the connection before True reaches the caller.
                        Return True
                    End If
                End Using
            End Using

            ' Reached when the statement ran without error but reported no changed rows.
            Return False
        Catch ex As Exception
            ' The report contains the exact statement text, so the dialog and the log file show
            ' which SQL failed. This is the main clue when callers build their SQL dynamically.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "CRUD:" & sql, Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try


        ' Reached only after the Catch has logged the exception.
        Return False
    End Function

    ''' <summary>
    ''' Compacts a VistaDB file in place. Avots only labels the log record; success is True, and any
    ''' exception is logged and returns False.
    ''' </summary>
    Friend Shared Function PackVistaDB(ByVal DBFileWithpatck As String, ByVal Avots As String) As Boolean
        Dim msgStep As Integer
        Try
            msgStep = 1000
            ' The DDA engine opens the file by its path itself instead of through a
            ' VistaDBConnection. None of the connection strings or open modes used elsewhere in
            ' this class apply to the pack; the path is the only real input.
            VistaDB.DDA.VistaDBEngine.Connections.OpenDDA().PackDatabase(DBFileWithpatck, Nothing, False, Nothing)
            msgStep = 2000
            ' Forces a full collection after the pack, then waits for finalizers. Objects still
            ' holding resources on the packed file are released before the method returns.
            GC.Collect(2, GCCollectionMode.Forced)
            msgStep = 2010
            GC.WaitForPendingFinalizers()
            msgStep = 3000
            ' True is returned only after the pack and both garbage-collection calls have finished
            ' without throwing.
            Return True
        Catch ex As Exception
            ' The report carries the caller's Avots label together with the path. The log then
            ' shows both which database was being packed and which calling site asked for it.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "PackVistaDB;Avots: " & Avots & ";DBFileWithpack: " & DBFileWithpatck, Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try

        ' Reached only after the Catch has run.
        Return False
    End Function

    ''' <summary>
    ''' Reads only the read-only attribute. File permissions or a lock held by another process do
    ''' not show up here.
    ''' </summary>
    Friend Shared Function IsFileReadOnly(ByVal FileName As String) As Boolean
        ' Unlike the other methods, nothing here is wrapped in Try. An empty or malformed FileName
        ' makes the FileInfo constructor throw straight to the caller instead of returning False.
        Dim attr As New FileInfo(FileName)
        Return attr.IsReadOnly
    End Function

    ''' <summary>
    ''' Creates a new empty company database file in two steps: CREATE DATABASE runs without an open
    ''' connection, then a second exclusive connection loads the schema.
    ''' </summary>
    Friend Shared Function CreateVDB(ByVal DBFile_Patch_With_ext As String) As Boolean
        Dim msgStep As Integer
        ' One Try covers both the creation stage and the schema stage. The logged text is just
        ' "CreateVDB" whichever stage failed, and the path is not part of the report.
        Try
            msgStep = 1000
            ' An existing file is never overwritten; the method returns False without opening it.
            ' A schema batch that fails after CREATE DATABASE leaves the file on disk, so a retry
            ' with the same path also returns False.
            If File.Exists(DBFile_Patch_With_ext) Then
                msgStep = 1010
                msgStep = 1020
                Return False
            End If

            'Create database itself
            msgStep = 2000
            ' This connection gets no connection string and is never opened; it only gives the
            ' command a Connection object. Disposing it at the end of the block leaves nothing
            ' attached to the new file, which the exclusive open further down needs.
            Using conn As New VistaDB.Provider.VistaDBConnection
                msgStep = 2010
                Using mComm As New VistaDB.Provider.VistaDBCommand
                    msgStep = 2020
                    mComm.Connection = conn
                    msgStep = 2030
                    ' LCID and CASE SENSITIVE FALSE set how text values are compared and sorted
                    ' for the whole file. Lookups such as the one in SQL_2019_1_324 depend on
                    ' that.
                    mComm.CommandText = $"CREATE DATABASE '{DBFile_Patch_With_ext}', PASSWORD YOUR_DB_PASSWORD, PAGE SIZE 8, LCID 1062, CASE SENSITIVE FALSE;"
                    msgStep = 2040
                    ' The path sits inside single quotes in the CREATE text. A path that itself
                    ' contains an apostrophe ends that literal early, the statement no longer
                    ' parses, and the exception goes to the Catch.
                    mComm.ExecuteNonQuery()
                    msgStep = 2050
                End Using
                msgStep = 2060
            End Using

            'Open database
            msgStep = 4000

            ' This second connection gets a full connection string before it opens. The engine
            ' opens the new file by path, using the same password text that the CREATE statement
            ' set.
            Using conn As New VistaDB.Provider.VistaDBConnection
                msgStep = 4010
                Using cmd As New VistaDB.Provider.VistaDBCommand
                    msgStep = 4030
                    cmd.Connection = conn
                    msgStep = 4040
                    ' Exclusive open, so nothing else can touch the file while the schema is
                    ' built.
                    conn.ConnectionString = $"Data Source = '{DBFile_Patch_With_ext}'; PASSWORD=YOUR_DB_PASSWORD; Open Mode = ExclusiveReadWrite;"

                    msgStep = 4050
                    ' Both objects from the creation block were disposed, so this method itself
                    ' holds nothing on the file. The exclusive open fails only if something else
                    ' has the file open.
                    conn.Open()
                    msgStep = 4060
                    ' This batch creates tables, primary keys, one unique constraint and two
                    ' indexes, but no foreign keys and no rows. Relations are added separately by
                    ' UpdateVDBwRelax.
                    cmd.CommandText = SQL_2025_1_530()
                    msgStep = 4070
                    ' The schema is one long text of semicolon-separated statements sent in a
                    ' single call. Any statement in it that fails throws here, and the method logs
                    ' the exception and returns False.
                    cmd.ExecuteNonQuery()
                    msgStep = 4080
                End Using
                msgStep = 4090
            End Using
            msgStep = 5000


            ' True means the file exists and the whole table batch ran. Foreign keys are still
            ' missing until UpdateVDBwRelax is called on the same path.
            Return True

        Catch ex As Exception
            ' Only the label "CreateVDB" and the exception go into the report. The database path
            ' does not appear in the log.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "CreateVDB", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try

        msgStep = 7000
        ' Reached only after a logged exception.
        Return False
    End Function
    ''' <summary>
    ''' Adds the foreign keys from SQL_2025_1_530_Relac to an existing file. The constraint names
    ''' are fixed, so a file that already has them makes the batch fail; that failure is logged and
    ''' returned as False.
    ''' </summary>
    Friend Shared Function UpdateVDBwRelax(ByVal DBFile_Patch_With_ext As String) As Boolean
        ' A failure to open the file, for example because another connection holds it, and a
        ' failing constraint statement both end in the same Catch with the same False.
        Try
            Using conn As New VistaDB.Provider.VistaDBConnection
                Using cmd As New VistaDB.Provider.VistaDBCommand
                    cmd.Connection = conn
                    ' The company file is opened with the same password text and exclusive mode as
                    ' the schema stage of CreateVDB. No other connection may hold the file while
                    ' the relations are added.
                    conn.ConnectionString = $"Data Source = '{DBFile_Patch_With_ext}';PASSWORD = YOUR_DB_PASSWORD;Open Mode = ExclusiveReadWrite;"
                    ' CreateVDB disposes both of its connections before it returns. Calling this
                    ' straight after CreateVDB with the same path therefore does not collide with
                    ' them.
                    conn.Open()
                    cmd.CommandText = SQL_2025_1_530_Relac()
                    ' All foreign keys go through one ExecuteNonQuery call. A constraint that
                    ' already exists, or a missing referenced table, throws here.
                    cmd.ExecuteNonQuery()
                End Using
            End Using


            ' True means every statement of the relations batch ran without an exception.
            Return True

        Catch ex As Exception
            ' The report carries only the label and the exception; the path being updated is not
            ' logged.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "UpdateVDBwRelax", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try


        Return False
    End Function
    ''' <summary>
    ''' Creates the separate document database with the DocImage and Atslega tables. As in
    ''' CreateVDB, an existing file makes it return False untouched.
    ''' </summary>
    Friend Shared Function CreateZalDoc(ByVal DBFile_Patch_With_ext As String) As Boolean
        Dim msgStep As Integer
        ' Both stages share this Try, so the report says only "CreateZalDoc" whichever stage
        ' failed.
        Try
            msgStep = 1000
            If File.Exists(DBFile_Patch_With_ext) Then
                msgStep = 1010
                msgStep = 1020
                Return False
            End If

            'Create database itself
            msgStep = 2000
            ' As in CreateVDB, this connection only carries the command and is never opened.
            ' Disposing it frees the newly created file for the exclusive open below.
            Using conn As New VistaDB.Provider.VistaDBConnection
                msgStep = 2010
                Using mComm As New VistaDB.Provider.VistaDBCommand
                    msgStep = 2020
                    mComm.Connection = conn
                    msgStep = 2030
                    ' The options are the same as for the company file, so the document database
                    ' also compares text without regard to letter case. For example, a Kods lookup
                    ' matches whatever case was stored.
                    mComm.CommandText = $"CREATE DATABASE '{DBFile_Patch_With_ext}', PASSWORD YOUR_DB_PASSWORD, PAGE SIZE 8, LCID 1062, CASE SENSITIVE FALSE;"
                    msgStep = 2040
                    ' From here on the file is on disk. If the second stage fails, the file stays
                    ' there, and the File.Exists check above makes every retry on that path return
                    ' False.
                    mComm.ExecuteNonQuery()
                    msgStep = 2050
                End Using
                msgStep = 2060
            End Using

            msgStep = 4000

            ' The second stage uses a fresh connection with a connection string, opened
            ' exclusively to add the two tables.
            Using conn As New VistaDB.Provider.VistaDBConnection
                msgStep = 4010
                Using cmd As New VistaDB.Provider.VistaDBCommand
                    msgStep = 4030
                    cmd.Connection = conn
                    msgStep = 4040
                    conn.ConnectionString = $"Data Source = '{DBFile_Patch_With_ext}';Open Mode = ExclusiveReadWrite;"

                    msgStep = 4050
                    ' The exclusive open fails while any other connection holds the new file, and
                    ' that failure is logged under "CreateZalDoc".
                    conn.Open()
                    msgStep = 4060
                    ' SQL_ZalDoc returns only the document tables. It shares no statement with the
                    ' company schema batches.
                    cmd.CommandText = SQL_ZalDoc()
                    msgStep = 4070
                    ' The whole two-table batch runs in one call. A failing statement throws into
                    ' the Catch and leaves the created file in place.
                    cmd.ExecuteNonQuery()
                    msgStep = 4080
                End Using
                msgStep = 4090
            End Using
            msgStep = 5000


            ' True means the file exists with DocImage and Atslega, their primary keys and the
            ' HronoID index.
            Return True

        Catch ex As Exception
            ' The report carries only the "CreateZalDoc" label; the path does not appear in it.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "CreateZalDoc", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try

        msgStep = 7000
        Return False
    End Function
    ''' <summary>
    ''' Builds the document database batch. Its Atslega table keeps keys and values in Kods and
    ''' Vertiba, while the company schema's Atslega uses Keyy and Valuee. Code that reads one
    ''' Atslega table cannot reuse the column names of the other.
    ''' </summary>
    Private Shared Function SQL_ZalDoc() As String
        ' DocImage.HronoID has an index but no foreign key, because Hrono lives in the company
        ' database. Keeping HronoID values matched is up to the callers. Every column is NOT NULL,
        ' so a file needs a name and content.
        Dim sqls As String = "CREATE TABLE [DocImage] 
                (
	            [DocImageID] Int IDENTITY(1,1) NOT NULL,
	            [HronoID] Int NOT NULL,
	            [Nosaukums] NVarChar(255) NOT NULL,
	            [Fails] VarBinary(MAX) NOT NULL
                );
                CREATE TABLE [Atslega]
                (
                [AtslegaID] int IDENTITY(1,1) Not NULL,
                [Kods] nvarchar(100) Not NULL,
                [Vertiba] nvarchar(2000) NOT NULL
                );
                ALTER TABLE [DocImage] ADD CONSTRAINT [PK_DocImage] PRIMARY KEY ([DocImageID]);
                CREATE INDEX [IX_DocImage_HronoID] ON [DocImage]([HronoID]);
                ALTER TABLE [Atslega] ADD CONSTRAINT [PK_Atslega] PRIMARY KEY ([AtslegaID]);"

        ' The returned literal keeps its line breaks and tabs. They fall between SQL tokens, so
        ' the parser treats them as ordinary whitespace.
        Return sqls
    End Function


    ''' <summary>
    ''' Older single-batch schema that creates tables, keys, relations and seed rows together. The
    ''' current path splits tables (SQL_2025_1_530) from relations (SQL_2025_1_530_Relac) and
    ''' inserts no rows.
    ''' </summary>
    <Obsolete("This method is obsolete. Use New Method SQL_2025_1_530 instead.")>
    Private Shared Function SQL_2019_1_324() As String
        ' The text grows by repeated concatenation. Every piece ends with a semicolon, so the
        ' result is one batch that a single ExecuteNonQuery can run. Any reference to this method
        ' produces a compiler warning through the Obsolete attribute.
        Dim sqls As String = String.Empty
        ' Tabulu veidošana
        sqls = "CREATE TABLE [AC](" &
                "[ACID] int IDENTITY(1,1) NOT NULL," &
                "[SDatums] datetime NOT NULL," &
                "[BDatums] datetime NOT NULL," &
                "[Numurs] nvarchar(255) NOT NULL," &
                "[PersonalID] int NOT NULL," &
                "[Auto] nvarchar(255) NOT NULL," &
                "[AutoNr] nvarchar(255) NOT NULL," &
                "[Sakumskm] decimal NOT NULL," &
                "[Degviela] nvarchar(255) NOT NULL," &
                "[SDegviela] decimal NOT NULL," &
                "[BDegviela] decimal NOT NULL," &
                "[SanDegviela] decimal NOT NULL," &
                "[IzlDegviela] decimal NOT NULL," &
               "[Piezimes] nvarchar(255) NOT NULL); "


        ' In this older schema Account has no Aktivs column. SQL_2025_1_530 adds Aktivs as a NOT
        ' NULL int.
        sqls &=
                "CREATE TABLE [Account](" &
                "[AccountID] int IDENTITY(1,1) NOT NULL," &
                "[Konts] nvarchar(10) NOT NULL," &
                "[Nosaukums] nvarchar(100) NOT NULL," &
                "[Valuta] nvarchar(3) NOT NULL," &
               "[Sinan] int NOT NULL," &
               "[Tips] int NOT NULL," &
               "[Rezerve1] nvarchar(255)," &
               "[Rezerve2] nvarchar(255)," &
               "[KontsSlegums] int NOT NULL," &
                "[KontsTips] int NOT NULL);"

        ' The table is created as [ACdetala], while its primary key and foreign key statements
        ' write [ACDetala]. Those statements depend on table names matching regardless of letter
        ' case.
        sqls &=
                "CREATE TABLE [ACdetala](" &
                "[ACDetalaID] int IDENTITY(1,1) NOT NULL," &
                "[ACID] int NOT NULL," &
                "[Datums] datetime NOT NULL," &
                "[Marsruts] nvarchar(255) NOT NULL," &
                "[Pamatojums] nvarchar(255) NOT NULL," &
                "[Km] decimal NOT NULL);"

        ' Alga ends at AutomatisksAlguNodAprekins here. The current schema adds RezidentaStatuss
        ' as a further NOT NULL int column.
        sqls &= "CREATE TABLE [Alga](" &
                "[AlgaID] int IDENTITY(1,1) NOT NULL," &
                "[AlgassarakstsID] int NOT NULL," &
                "[Numurs] decimal NOT NULL," &
                "[PersonalID] int NOT NULL," &
                "[Faktdiena] decimal NOT NULL," &
               "[Plandiena] decimal NOT NULL," &
               "[Faktstunda] decimal NOT NULL," &
               "[Planstunda] decimal NOT NULL," &
               "[Faktalgasdiena] decimal NOT NULL," &
               "[PlanAlgasdiena] decimal NOT NULL," &
               "[Faktalgasstunda] decimal NOT NULL," &
               "[Planalgasstunda] decimal NOT NULL," &
               "[Piemaksa] decimal NOT NULL," &
               "[PiemaksaNakts] decimal NOT NULL," &
               "[PiemaksaVirsSt] decimal NOT NULL," &
               "[Atvalin] decimal NOT NULL," &
               "[Slimiba] decimal NOT NULL," &
               "[Neapliekmin] decimal NOT NULL," &
               "[Neapliekinval] decimal NOT NULL," &
               "[Neapliekapg] decimal NOT NULL," &
               "[Socnemlikme] decimal NOT NULL," &
                "[Socdevlikme] decimal NOT NULL," &
                "[Socnem] decimal NOT NULL," &
                "[Socdev] decimal NOT NULL," &
                "[IIN] decimal NOT NULL," &
                "[Atvilkumi] decimal NOT NULL," &
                "[Avanss] decimal NOT NULL," &
                "[NeapliekIen] decimal NOT NULL," &
                "[IINLikme] decimal NOT NULL," &
                "[Neapliekpolrep] decimal NOT NULL," &
                "[Neaplieknacpretkd] decimal NOT NULL," &
                "[Attaisnotieizdev] decimal NOT NULL," &
                "[Iempensijuf] decimal NOT NULL," &
                "[Neapliekiempensijuf] decimal NOT NULL," &
                "[Citiienakumi] decimal NOT NULL," &
                "[IrIesniegtaAlgasGramatina] int NOT NULL," &
                "[IrIesniegtsIesniegumsAtbrNo20] int NOT NULL," &
                "[AutomatisksAlguNodAprekins] int NOT NULL);"

        ' This version lacks the IINKods column that SQL_2025_1_530 adds to the same table.
        sqls &= "CREATE TABLE [AlgaAutorligumuIzmaksa](" &
                "[AlgaAutorligumuIzmaksaID] int IDENTITY(1,1) NOT NULL," &
                "[AlgaAutorligumuIzmaksuSarakstsID] int NOT NULL," &
                "[PersonalID] int NOT NULL," &
                "[Summa] decimal NOT NULL," &
               "[AttaisnotoIzdevumuLikme] decimal NOT NULL," &
               "[NeapliekamieMinimumi] decimal NOT NULL," &
               "[VSAOILikme] decimal NOT NULL," &
               "[AprekVSAOI] decimal NOT NULL," &
               "[IINLikme] decimal NOT NULL," &
               "[AprekIIN] decimal NOT NULL," &
               "[Izmaksa] decimal NOT NULL);"

        ' This is the header table for AlgaAutorligumuIzmaksa. A foreign key further down makes
        ' each AlgaAutorligumuIzmaksa row point at one row here.
        sqls &= "CREATE TABLE [AlgaAutorligumuIzmaksuSaraksts](" &
                "[AlgaAutorligumuIzmaksuSarakstsID] int IDENTITY(1,1) NOT NULL," &
                "[Numurs] nvarchar(255) NOT NULL," &
                "[AprMenesis] datetime NOT NULL," &
                "[IzmMenesis] datetime NOT NULL," &
               "[Piezimes] nvarchar(255) NOT NULL);"


        ' AlgaAutorligumuSaraksts gets only a PersonalID foreign key. No constraint links it to
        ' the two AlgaAutorligumuIzmaksa tables.
        sqls &= "CREATE TABLE [AlgaAutorligumuSaraksts](" &
                "[AlgaAutorligumuSarakstsID] int IDENTITY(1,1) NOT NULL," &
                "[LigumaNumurs] nvarchar(255) NOT NULL," &
                "[PersonalID] int NOT NULL," &
                "[DatumsNo] datetime NOT NULL," &
                "[DatumsLidz] datetime NOT NULL," &
                "[LigumaSumma] decimal NOT NULL," &
               "[AttaisnotoIzdevumuLikme] decimal NOT NULL," &
               "[IINLikme] decimal NOT NULL," &
               "[VSAOILikme] decimal NOT NULL," &
               "[Piezimes] nvarchar(255) NOT NULL);"

        ' AlgaGramatina, AlgaNeapliekMin and AlgaVSAOIStatuss all carry PersonalID with a DatumsNo
        ' to DatumsLidz range, and each gets a foreign key to Personal.
        sqls &= "CREATE TABLE [AlgaGramatina](" &
                "[AlgaGramatinaID] int IDENTITY(1,1) NOT NULL," &
                "[PersonalID] int NOT NULL," &
                "[DatumsNo] datetime NOT NULL," &
               "[DatumsLidz] datetime NOT NULL);"

        sqls &= "CREATE TABLE [AlgaNeapliekMin](" &
                "[AlgaNeapliekMinID] int IDENTITY(1,1) NOT NULL," &
                "[PersonalID] int NOT NULL," &
                "[DatumsNo] datetime NOT NULL," &
               "[DatumsLidz] datetime NOT NULL," &
               "[AlgaNeapliekMinimums] decimal NOT NULL);"
        ' Alga.AlgassarakstsID references this table. Once the keys exist, an Alga row can only be
        ' added for an Algassaraksts row that is already present.
        sqls &= "CREATE TABLE [Algassaraksts](" &
                "[AlgassarakstsID] int IDENTITY(1,1) NOT NULL," &
                "[Numurs] nvarchar(255) NOT NULL," &
                "[DDskaits] int NOT NULL," &
                "[Komentari] nvarchar(255) NOT NULL," &
                "[AprMenesis] datetime NOT NULL," &
                "[IzmMenesis] datetime NOT NULL);"

        ' StatussID is a plain int. No table holds its values and no foreign key checks it.
        sqls &= "CREATE TABLE [AlgaVSAOIStatuss](" &
                "[AlgaVSAOIStatussID] int IDENTITY(1,1) NOT NULL," &
                "[PersonalID] int NOT NULL," &
                "[DatumsNo] datetime NOT NULL," &
                "[DatumsLidz] datetime NOT NULL," &
                "[StatussID] int NOT NULL);"
        ' In this older schema the columns are [Key] and [Values], unlike [Keyy] and [Valuee] in
        ' SQL_2025_1_530.
        sqls &= "CREATE TABLE [Atslega](" &
                "[AtslegaID] int IDENTITY(1,1) NOT NULL," &
                "[Key] nvarchar(100) NOT NULL," &
                "[Values] nvarchar(2000) NOT NULL);"
        ' Avn.Konts is free text with no foreign key to Account, so any account code is accepted.
        sqls &= "CREATE TABLE [Avn](" &
               "[AvnID] int IDENTITY(1,1) NOT NULL," &
               "[SDatums] datetime NOT NULL," &
               "[BDatums] datetime NOT NULL," &
               "[Numurs] nvarchar(255) NOT NULL," &
               "[PersonalID] int NOT NULL," &
               "[Konts] nvarchar(255) NOT NULL);"
        ' The table has 31 two-character text columns, D1 to D31, plus Tips1 and Tips2. It
        ' references both Darbatabelessaraksts and Personal.
        sqls &= "CREATE TABLE [Darbatabele](" &
                "[DarbatabeleID] int IDENTITY(1,1) NOT NULL," &
                "[DarbatabelessarakstsID] int NOT NULL," &
                "[Numurs] decimal NOT NULL," &
                "[PersonalID] int NOT NULL," &
                "[D1] nvarchar(2) NOT NULL," &
                "[D2] nvarchar(2) NOT NULL," &
                "[D3] nvarchar(2) NOT NULL," &
               "[D4] nvarchar(2) NOT NULL," &
               "[D5] nvarchar(2) NOT NULL," &
               "[D6] nvarchar(2) NOT NULL," &
               "[D7] nvarchar(2) NOT NULL," &
               "[D8] nvarchar(2) NOT NULL," &
               "[D9] nvarchar(2) NOT NULL," &
               "[D10] nvarchar(2) NOT NULL," &
               "[D11] nvarchar(2) NOT NULL," &
               "[D12] nvarchar(2) NOT NULL," &
               "[D13] nvarchar(2) NOT NULL," &
               "[D14] nvarchar(2) NOT NULL," &
               "[D15] nvarchar(2) NOT NULL," &
               "[D16] nvarchar(2) NOT NULL," &
               "[D17] nvarchar(2) NOT NULL," &
               "[D18] nvarchar(2) NOT NULL," &
               "[D19] nvarchar(2) NOT NULL," &
               "[D20] nvarchar(2) NOT NULL," &
               "[D21] nvarchar(2) NOT NULL," &
               "[D22] nvarchar(2) NOT NULL," &
               "[D23] nvarchar(2) NOT NULL," &
               "[D24] nvarchar(2) NOT NULL," &
               "[D25] nvarchar(2) NOT NULL," &
               "[D26] nvarchar(2) NOT NULL," &
               "[D27] nvarchar(2) NOT NULL," &
               "[D28] nvarchar(2) NOT NULL," &
               "[D29] nvarchar(2) NOT NULL," &
               "[D30] nvarchar(2) NOT NULL," &
               "[D31] nvarchar(2) NOT NULL," &
               "[Tips1] decimal NOT NULL," &
                "[Tips2] decimal NOT NULL);"
        ' In this older schema the table name is spelled the same way in CREATE, in the primary
        ' key and in the foreign key. SQL_2025_1_530 spells it differently.
        sqls &= "CREATE TABLE [Darbatabelessaraksts](" &
               "[DarbatabelessarakstsID] int IDENTITY(1,1) NOT NULL," &
               "[Numurs] nvarchar(255) NOT NULL," &
               "[Komentari] nvarchar(255) NOT NULL," &
               "[AprMenesis] datetime NOT NULL," &
               "[Izversts] int NOT NULL);"
        ' EPastsZurnals.HronoID gets no foreign key to Hrono in either schema; only PersonalID is
        ' constrained. Dokuments is nvarchar(max).
        sqls &= "CREATE TABLE [EPastsZurnals](" &
               "[EPastsZurnalsID] int IDENTITY(1,1) NOT NULL," &
               "[Datums] datetime NOT NULL," &
               "[PersonalID] int NOT NULL," &
               "[EPastsAdrese] nvarchar(255) NOT NULL," &
               "[Dokuments] nvarchar(max) NOT NULL," &
               "[HronoID] int NOT NULL);"

        ' Only Dateterm and the three Rezerve columns may be NULL. Every other Hrono column must
        ' be given on insert.
        sqls &= "CREATE TABLE [Hrono](" &
               "[HronoID] int IDENTITY(1,1) NOT NULL," &
               "[Kontets] int NOT NULL," &
               "[Tips] int NOT NULL," &
               "[Datums] datetime NOT NULL," &
               "[DocName] nvarchar(50) NOT NULL," &
               "[Docnr] nvarchar(50) NOT NULL," &
               "[PersonalID] int NOT NULL," &
               "[Valutaskods] nvarchar(3) NOT NULL," &
               "[Pamatojums] nvarchar(255) NOT NULL," &
               "[Dateterm] datetime," &
               "[Fadr] nvarchar(255) NOT NULL," &
               "[Kadr] nvarchar(255) NOT NULL," &
               "[GadaID] int NOT NULL," &
               "[Rezerve1] nvarchar(255)," &
               "[Rezerve2] nvarchar(255)," &
               "[Rezerve3] nvarchar(255)," &
               "[SagDatums] datetime NOT NULL," &
                "[ProjektsID] int NOT NULL);"

        ' Unlike in Hrono, the three Rezerve columns here are NOT NULL. PreceID is nvarchar text,
        ' the same type as Prece.PreceID rather than the numeric Prece.ID, and has no foreign key.
        sqls &= "CREATE TABLE [Hronokont](" &
              "[HronokontID] int IDENTITY(1,1) NOT NULL," &
              "[HronoID] int NOT NULL," &
              "[DKonts] nvarchar(50) NOT NULL," &
              "[Ddaudzums] decimal NOT NULL," &
              "[KKonts] nvarchar(50) NOT NULL," &
              "[PreceID] nvarchar(255) NOT NULL," &
              "[SummaBIL] decimal NOT NULL," &
              "[Summa] decimal NOT NULL," &
              "[Text] nvarchar(255) NOT NULL," &
              "[Tips] int NOT NULL," &
              "[Rezerve1] nvarchar(255) NOT NULL," &
              "[Rezerve2] nvarchar(255) NOT NULL," &
              "[Rezerve3] nvarchar(255) NOT NULL," &
              "[Cena] decimal NOT NULL," &
              "[PVN] nvarchar(255) NOT NULL," &
              "[Partija] nvarchar(100) NOT NULL," &
              "[AkcizeMarka] nvarchar(255) NOT NULL);"

        ' KSPersonalID references Personal.PersonalID even though the two column names differ.
        sqls &= "CREATE TABLE [KomSaimn](" &
              "[KomSaimnID] int IDENTITY(1,1) NOT NULL," &
              "[KSTips] int NOT NULL," &
              "[KSKods] int NOT NULL," &
              "[KSPersonalID] int NOT NULL," &
              "[KSDatumsNo] datetime NOT NULL," &
              "[KSDatumsLidz] datetime NOT NULL," &
              "[KSNosaukums] nvarchar(255) NOT NULL," &
              "[KSMervieniba] nvarchar(255) NOT NULL," &
              "[KSDaudzumsNo] decimal NOT NULL," &
              "[KSDaudzumsLidz] decimal NOT NULL," &
              "[KSCena] decimal NOT NULL," &
              "[KSPVNLikme] int NOT NULL," &
              "[KSKonts] nvarchar(255) NOT NULL);"

        ' KSBKomSaimnID references KomSaimn. Child rows need their parent row to exist, and a
        ' parent row cannot be deleted while it has children.
        sqls &= "CREATE TABLE [KomSaimnBerns](" &
              "[KomSaimnBernsID] int IDENTITY(1,1) NOT NULL," &
              "[KSBKomSaimnID] int NOT NULL," &
              "[KSBDatums] datetime NOT NULL," &
              "[KSBDaudzumsNo] decimal NOT NULL," &
              "[KSBDaudzumsLidz] decimal NOT NULL," &
               "[KSBCena] decimal NOT NULL);"

        ' Log rows reference Hrono through HronoID. Debets and Kredits are free text and are not
        ' linked to Account.
        sqls &= "CREATE TABLE [Log](" &
            "[LogID] int IDENTITY(1,1) NOT NULL," &
            "[HronoID] int NOT NULL," &
            "[Operacija] int NOT NULL," &
            "[Summa] decimal NOT NULL," &
            "[Valuta] nvarchar(3) NOT NULL," &
            "[SummaBIL] decimal NOT NULL," &
            "[Debets] nvarchar(50) NOT NULL," &
            "[Kredits] nvarchar(50) NOT NULL," &
            "[Ierakstaliet] nvarchar(255) NOT NULL," &
            "[Ierakstadat] datetime NOT NULL);"

        ' Kods holds a three-character code. No constraint ties it to CurrencyRate.CurrencyCode or
        ' to Hrono.Valutaskods.
        sqls &= "CREATE TABLE [Currency](" &
            "[CurrencyID] int IDENTITY(1,1) NOT NULL," &
            "[Kods] nvarchar(3) NOT NULL," &
            "[Nosaukums] nvarchar(50) NOT NULL," &
            "[Sika] nvarchar(250) NOT NULL," &
            "[NosaukumsDaudz] nvarchar(255) NOT NULL," &
            "[SikaDaudz] nvarchar(255) NOT NULL);"

        ' CurrencyCode is a text column with no foreign key to Currency, so a rate can carry a
        ' code that Currency does not list.
        sqls &= "CREATE TABLE [CurrencyRate](" &
            "[CurrencyRateID] int IDENTITY(1,1) NOT NULL," &
            "[Rate] decimal NOT NULL," &
            "[Datums] datetime NOT NULL," &
            "[CurrencyCode] nvarchar(3) NOT NULL);"

        ' Every Nealga column is NOT NULL. PersonalID references Personal.
        sqls &= "CREATE TABLE [Nealga](" &
            "[NealgaID] int IDENTITY(1,1) NOT NULL," &
            "[PersonalID] int NOT NULL," &
            "[Kods] int NOT NULL," &
            "[KodsTeksts] nvarchar(255) NOT NULL," &
            "[Atskaitesdatums] datetime NOT NULL," &
            "[Periodsno] datetime NOT NULL," &
            "[Periodslidz] datetime NOT NULL," &
            "[Izmdatums] datetime NOT NULL," &
            "[Ienemums] decimal NOT NULL," &
            "[Neapliekien] decimal NOT NULL," &
            "[Neapliekmin] decimal NOT NULL," &
            "[Atvieglapgad] decimal NOT NULL," &
            "[Papildatvieglkods] int NOT NULL," &
            "[Papildatvieglsumma] decimal NOT NULL," &
            "[Vsaoisumma] decimal NOT NULL," &
            "[Iemprivpensfondos] decimal NOT NULL," &
            "[Dzivibasapdrospremijaaruzkraj] decimal NOT NULL," &
            "[Dzivibasapdrospremijabezuzkraj] decimal NOT NULL," &
            "[Izdevumi] decimal NOT NULL," &
            "[Ienakumsnokurarekina] decimal NOT NULL," &
            "[IIN] decimal NOT NULL);"

        ' Parsk is the parent of Parskchild through ParskID.
        sqls &= "CREATE TABLE [Parsk](" &
                "[ParskID] int IDENTITY(1,1) NOT NULL," &
                "[Parskveids] int NOT NULL," &
                "[Parskrinda1] nvarchar(255) NOT NULL," &
                "[Parskrinda2] nvarchar(255) NOT NULL," &
                "[Parskatkods] int NOT NULL);"

        ' The identity column here is called ParskatchildID. SQL_2025_1_530 renames it to
        ' ParskchildID.
        sqls &= "CREATE TABLE [Parskchild](" &
                "[ParskatchildID] int IDENTITY(1,1) NOT NULL," &
                "[ParskID] int NOT NULL," &
                "[Parskkonts] nvarchar(50) NOT NULL," &
                "[Skaitisana] nvarchar(50) NOT NULL);"

        ' Every column is NOT NULL, and PersonalID references Personal.
        sqls &= "CREATE TABLE [PersNotik](" &
                "[PersNotikID] int IDENTITY(1,1) NOT NULL," &
                "[PersonalID] int NOT NULL," &
                "[SDatums] datetime NOT NULL," &
                "[BDatums] datetime NOT NULL," &
                "[Teksts] nvarchar(255) NOT NULL," &
                "[PersNotikSumma] decimal NOT NULL," &
                "[PersNotikDokuments] nvarchar(255) NOT NULL," &
                "[PersNotikKods] nvarchar(10) NOT NULL," &
                "[ValstsKods] nvarchar(2) NOT NULL," &
                "[ProfKods] nvarchar(20) NOT NULL," &
                "[PersNotikDokumentsNr] nvarchar(100) NOT NULL);"

        ' The nullable columns are Adresscity through PvnNr, Telefons and Fakss. This version
        ' lacks the Autor_atl_sanemejs and RaditPKrekinos columns of the current schema.
        sqls &= "CREATE TABLE[Personal](" &
                "[PersonalID] int IDENTITY(1,1) NOT NULL," &
                "[Name] nvarchar(255) NOT NULL," &
                "[Adresscity] nvarchar(250)," &
                "[Adressstreet] nvarchar(250)," &
                "[Bankname] nvarchar(250)," &
                "[Bankcode] nvarchar(250)," &
                "[Konts1] nvarchar(250)," &
                "[Konts2] nvarchar(250)," &
                "[PaseID] nvarchar(250)," &
                "[NmrNr] nvarchar(250)," &
                "[PvnNr] nvarchar(250)," &
                "[Tips] int NOT NULL," &
                "[Tips1] int NOT NULL," &
                "[AccessID] nvarchar(255) NOT NULL," &
                "[P] nvarchar(250) NOT NULL," &
                "[Piezimes] nvarchar(255) NOT NULL," &
                "[Numurators] int NOT NULL," &
                "[PTips] decimal NOT NULL," &
                "[Vards] nvarchar(255) NOT NULL," &
                "[Pastaindekss] nvarchar(255) NOT NULL," &
                "[ValstsID] int NOT NULL," &
                "[Telefons] nvarchar(255)," &
                "[Fakss] nvarchar(255)," &
                "[Aktivs] int NOT NULL," &
                 "[IlnNr] nvarchar(50) NOT NULL);"

        ' PLakts rows reference PLsaraksts through PLsarakstsID.
        sqls &= "CREATE TABLE [PLakts](" &
                "[PLaktsID] int IDENTITY(1,1) NOT NULL," &
                "[PLsarakstsID] int NOT NULL," &
                "[PLaktsveids] int NOT NULL," &
                "[PLaktsnr] nvarchar(255) NOT NULL," &
                "[PLaktspiezime1] nvarchar(255) NOT NULL," &
                "[PLaktspiezime2] nvarchar(255) NOT NULL," &
                "[PLaktspiezime3] nvarchar(255) NOT NULL," &
                "[PLaktskomisijasdatums] datetime NOT NULL," &
                "[PLaktskomisijasdok] nvarchar(255) NOT NULL," &
                "[PLaktskomisija1] nvarchar(255) NOT NULL," &
                "[PLaktskomisija2] nvarchar(255) NOT NULL," &
                "[PLaktskomisija3] nvarchar(255) NOT NULL," &
                "[PLaktskomisija4] nvarchar(255) NOT NULL);"

        ' PLdati also references PLsaraksts. A PLsaraksts row with PLakts or PLdati children
        ' cannot be deleted while those children exist.
        sqls &= "CREATE TABLE [PLdati] (" &
                "[PLdatiID] int IDENTITY(1,1) NOT NULL," &
                "[PLsarakstsID] int NOT NULL," &
                "[PLdatidatums] datetime NOT NULL," &
                "[PLsumplus] decimal NOT NULL," &
                "[PLsumminus] decimal NOT NULL," &
                "[PLdatikods] decimal NOT NULL," &
                "[PLpiezime] nvarchar(255) NOT NULL);"

        ' PLgrupa is the parent of PLsaraksts through PLgrupaID.
        sqls &= "CREATE TABLE [PLgrupa](" &
                "[PLgrupaID] int IDENTITY(1,1) NOT NULL," &
                "[PLgrupakods] nvarchar(255) NOT NULL," &
                "[PLgrupanosaukums] nvarchar(255) NOT NULL);"

        ' PLstrukturvienibaID and PLpersonalID carry no foreign keys; only PLgrupaID is
        ' constrained.
        sqls &= "CREATE TABLE[PLsaraksts](" &
                "[PLsarakstsID] int IDENTITY(1,1) NOT NULL," &
                "[PLgrupaID] int NOT NULL," &
                "[PLinvnr] nvarchar(255) NOT NULL," &
                "[PLkartnr] nvarchar(255) NOT NULL," &
                "[PLnosaukums] nvarchar(255) NOT NULL," &
                "[PLsakdatums] datetime NOT NULL," &
                "[PLsakdokuments] nvarchar(255) NOT NULL," &
                "[PLfinnoliet] decimal NOT NULL," &
                "[PLnodnoliet] decimal NOT NULL," &
                "[PLstrukturvienibaID] int NOT NULL," &
                "[PLpersonalID] int NOT NULL);"

        ' Prece has its own numeric identity [ID] and, separately, a text code PreceID. This
        ' version lacks the MinDaudzums column of the current schema.
        sqls &= "CREATE TABLE[Prece](" &
               "[ID] int IDENTITY(1,1) NOT NULL," &
               "[PreceID] nvarchar(255) NOT NULL," &
               "[Nosaukums] nvarchar(255) NOT NULL," &
               "[Paklautiba] nvarchar(255) NOT NULL," &
               "[PakPreGru] int NOT NULL," &
               "[Mervieniba] nvarchar(50) NOT NULL," &
               "[Sertifikats] nvarchar(255)," &
               "[Svitrkods] nvarchar(255)," &
               "[Derigums] datetime," &
               "[Rezerve1] nvarchar(255) NOT NULL," &
               "[Rezerve2] nvarchar(255) NOT NULL," &
               "[Svars] nvarchar(255)," &
               "[Materials] nvarchar(255)," &
               "[PartijaPazime] int NOT NULL);"

        ' PreceSarakstsID references the numeric Prece.ID.
        sqls &= "CREATE TABLE[PreceCena](" &
               "[PreceCenaID] int IDENTITY(1,1) NOT NULL," &
               "[PreceSarakstsID] int NOT NULL," &
               "[ValutaKods] nvarchar(3) NOT NULL," &
               "[Cena_iep] decimal NOT NULL," &
               "[Cena_pard] decimal NOT NULL," &
               "[Cena_1] decimal NOT NULL," &
               "[Cena_2] decimal NOT NULL," &
               "[Cena_3] decimal NOT NULL);"

        ' Hrono.ProjektsID is an int and PZrekviziti.ProjektsID is nvarchar(255). Neither has a
        ' foreign key to this table.
        sqls &= "CREATE TABLE[Projekts](" &
                "[ProjektsID] int IDENTITY(1,1) NOT NULL," &
                "[Kods] nvarchar(255) NOT NULL," &
                "[Nosaukums] nvarchar(255) NOT NULL," &
               "[Piezimes] nvarchar(255) NOT NULL);"

        ' HronoID references Hrono. TransportspersonalID and AgentsID have no foreign keys.
        sqls &= "CREATE TABLE [PZrekviziti](" &
                "[PZrekvizitiID] int IDENTITY(1,1) NOT NULL," &
                "[HronoID] int NOT NULL," &
               "[TransportspersonalID] int NOT NULL," &
               "[Automarka] nvarchar(255) NOT NULL," &
               "[Soferis] nvarchar(255) NOT NULL," &
               "[Darijumaapraksts] nvarchar(255) NOT NULL," &
               "[DRN] nvarchar(255) NOT NULL," &
               "[Iepakojums] nvarchar(255) NOT NULL," &
               "[ProjektsID] nvarchar(255) NOT NULL," &
               "[AgentsID] int NOT NULL," &
               "[BankaRekvizitiVariants] int NOT NULL);"

        ' Rcp rows reference RcpSaraksts. Their PreceID is text with no foreign key.
        sqls &= "CREATE TABLE [Rcp](" &
             "[RcpID] int IDENTITY(1,1) NOT NULL," &
               "[RcpSarakstsID] int NOT NULL," &
               "[PreceID] nvarchar(255) NOT NULL," &
               "[Daudzums] decimal NOT NULL);"

        ' RcpSaraksts carries its own PreceID text column, in addition to the one on each Rcp row.
        sqls &= "CREATE TABLE [RcpSaraksts](" &
               "[RcpSarakstsID] int IDENTITY(1,1) NOT NULL," &
               "[RcpNr] nvarchar(255) NOT NULL," &
               "[RcpNosaukums] nvarchar(255) NOT NULL," &
              "[RcpPiezimes] nvarchar(255) NOT NULL," &
              "[RcpDatums] datetime NOT NULL," &
              "[PreceID] nvarchar(255) NOT NULL," &
              "[RcpDaudzums] decimal NOT NULL," &
              "[RcpPapildizmaksas] decimal NOT NULL);"

        ' Here the amount column is still SasummaLVL; the current schema names it SasummaBIL.
        sqls &= "CREATE TABLE [Sasaite](" &
                "[SasaiteID] int IDENTITY(1,1) NOT NULL," &
                "[HronoIDD] int NOT NULL," &
                "[HronoIDK] int NOT NULL," &
                "[Konts] nvarchar(255) NOT NULL," &
                "[SasummaLVL] decimal NOT NULL);"

        ' Sistemzurnals receives the three seed rows inserted at the end of this batch.
        sqls &= "CREATE TABLE [Sistemzurnals](" &
              "[SistemzurnalsID] int IDENTITY(1,1) NOT NULL," &
              "[Sistemdatums] datetime NOT NULL," &
              "[Lietotajs] nvarchar(255) NOT NULL," &
              "[Piezimes] nvarchar(255) NOT NULL);"

        ' Indeksu pievienošana


        'Primāras atslēgas
        sqls &= "ALTER TABLE AC ADD CONSTRAINT PK_AC_ACID PRIMARY KEY (ACID);"

        sqls &= "ALTER TABLE [ACDetala] ADD CONSTRAINT [PK_ACDetala_ACDetalaID] PRIMARY KEY ([ACDetalaID]);"

        sqls &= "ALTER TABLE [Account] ADD CONSTRAINT [PK_Account_AccountID] PRIMARY KEY ([AccountID]);"

        sqls &= "ALTER TABLE [Alga] ADD CONSTRAINT [PK_Alga_AlgaID] PRIMARY KEY ([AlgaID]);"

        sqls &= "ALTER TABLE [AlgaAutorligumuIzmaksa] ADD CONSTRAINT [PK_AlgaAutorligumuIzmaksa_AlgaAutorligumuIzmaksaID] PRIMARY KEY ([AlgaAutorligumuIzmaksaID]); "

        sqls &= "ALTER TABLE [AlgaAutorligumuIzmaksuSaraksts] ADD CONSTRAINT [PK_AlgaAutorligumuIzmaksuSaraksts_AlgaAutorligumuIzmaksuSarakstsID] PRIMARY KEY ([AlgaAutorligumuIzmaksuSarakstsID]);"

        sqls &= "ALTER TABLE [AlgaAutorligumuSaraksts] ADD CONSTRAINT [PK_AlgaAutorligumuSaraksts_AlgaAutorligumuSarakstsID] PRIMARY KEY ([AlgaAutorligumuSarakstsID]); "

        sqls &= "ALTER TABLE [AlgaGramatina] ADD CONSTRAINT [PK_AlgaGramatina_AlgaGramatinaID] PRIMARY KEY ([AlgaGramatinaID]); "

        sqls &= "ALTER TABLE [AlgaNeapliekMin] ADD CONSTRAINT [PK_AlgaNeapliekMin_AlgaNeapliekMinID] PRIMARY KEY ([AlgaNeapliekMinID]); "

        sqls &= "ALTER TABLE [Algassaraksts] ADD CONSTRAINT [PK_Algassaraksts_AlgassarakstsID] PRIMARY KEY ([AlgassarakstsID]); "

        sqls &= "ALTER TABLE [AlgaVSAOIStatuss] ADD CONSTRAINT [PK_AlgaVSAOIStatuss_AlgaVSAOIStatussID] PRIMARY KEY ([AlgaVSAOIStatussID]); "

        ' The Atslega primary key covers only the identity column. Nothing stops two rows with the
        ' same [Key].
        sqls &= "ALTER TABLE [Atslega] ADD CONSTRAINT [PK_Atslega_AtslegaID] PRIMARY KEY ([AtslegaID]); "

        sqls &= "ALTER TABLE [Avn] ADD CONSTRAINT [PK_Avn_AvnID] PRIMARY KEY ([AvnID]); "

        sqls &= "ALTER TABLE [Darbatabele] ADD CONSTRAINT [PK_Darbatabele_DarbatabeleID] PRIMARY KEY ([DarbatabeleID]); "

        sqls &= "ALTER TABLE [Darbatabelessaraksts] ADD CONSTRAINT [PK_Darbatabelessaraksts_DarbatabelessarakstsID] PRIMARY KEY ([DarbatabelessarakstsID]); "

        sqls &= "ALTER TABLE [EPastsZurnals] ADD CONSTRAINT [PK_EPastsZurnals_EPastsZurnalsID] PRIMARY KEY ([EPastsZurnalsID]); "

        sqls &= "ALTER TABLE [Hronokont] ADD CONSTRAINT [PK_Hronokont_HronokontID] PRIMARY KEY ([HronokontID]); "

        sqls &= "ALTER TABLE [KomSaimn] ADD CONSTRAINT [PK_KomSaimn_KomSaimnID] PRIMARY KEY ([KomSaimnID]) ;"

        sqls &= "ALTER TABLE [KomSaimnBerns] ADD CONSTRAINT [PK_KomSaimnBerns_KomSaimnBernsID] PRIMARY KEY ([KomSaimnBernsID]); "

        sqls &= "ALTER TABLE [Log] ADD CONSTRAINT [PK_Log_LogID] PRIMARY KEY ([LogID]) ;"

        sqls &= "ALTER TABLE [Currency] ADD CONSTRAINT [PK_Currency_CurrencyID] PRIMARY KEY ([CurrencyID]) ;"

        sqls &= "ALTER TABLE [CurrencyRate] ADD CONSTRAINT [PK_CurrencyRate_CurrencyRateID] PRIMARY KEY ([CurrencyRateID]);"

        sqls &= "ALTER TABLE [Nealga] ADD CONSTRAINT [PK_Nealga_NealgaID] PRIMARY KEY ([NealgaID]) ;"

        sqls &= "ALTER TABLE [Parsk] ADD CONSTRAINT [PK_Parsk_ParskID] PRIMARY KEY ([ParskID]); "

        sqls &= "ALTER TABLE [Parskchild] ADD CONSTRAINT [PK_Parskchild_ParskatchildID] PRIMARY KEY ([ParskatchildID]);"

        ' The Hrono primary key comes after Parskchild in the list. These primary key statements
        ' touch only their own tables, so their order among themselves does not matter once every
        ' table exists.
        sqls &= "ALTER TABLE [Hrono] ADD CONSTRAINT [PK_Hrono_HronoID] PRIMARY KEY ([HronoID]); "

        sqls &= "ALTER TABLE [PersNotik] ADD CONSTRAINT [PK_PersNotik_PersNotikID] PRIMARY KEY ([PersNotikID]); "

        sqls &= "ALTER TABLE [Personal] ADD CONSTRAINT [PK_Personal_PersonalID] PRIMARY KEY ([PersonalID]) ;"

        sqls &= "ALTER TABLE [PLakts] ADD CONSTRAINT [PK_PLakts_PLaktsID] PRIMARY KEY ([PLaktsID]); "

        sqls &= "ALTER TABLE [PLdati] ADD CONSTRAINT [PK_PLdati_PLdatiID] PRIMARY KEY ([PLdatiID]); "

        sqls &= "ALTER TABLE [PLgrupa] ADD CONSTRAINT [PK_PLgrupa_PLgrupaID] PRIMARY KEY ([PLgrupaID]) ;"

        sqls &= "ALTER TABLE [PLsaraksts] ADD CONSTRAINT [PK_PLsaraksts_PLsarakstsID] PRIMARY KEY ([PLsarakstsID]); "

        sqls &= "ALTER TABLE [Prece] ADD CONSTRAINT [PK_Prece_ID] PRIMARY KEY ([ID]); "

        sqls &= "ALTER TABLE [PreceCena] ADD CONSTRAINT [PK_PreceCena_PreceCenaID] PRIMARY KEY ([PreceCenaID]) ;"

        sqls &= "ALTER TABLE [Projekts] ADD CONSTRAINT [PK_Projekts_ProjektsID] PRIMARY KEY ([ProjektsID]); "

        sqls &= "ALTER TABLE [PZrekviziti] ADD CONSTRAINT [PK_PZrekviziti_PZrekvizitiID] PRIMARY KEY ([PZrekvizitiID]) ;"

        sqls &= "ALTER TABLE [Rcp] ADD CONSTRAINT [PK_Rcp_RcpID] PRIMARY KEY ([RcpID]); "

        sqls &= "ALTER TABLE [RcpSaraksts] ADD CONSTRAINT [PK_RcpSaraksts_RcpSarakstsID] PRIMARY KEY ([RcpSarakstsID]); "

        ' The constraint is named PK_Sasaite_RcpID although it covers SasaiteID. Code that drops
        ' or looks up this constraint by name must use this exact name.
        sqls &= "ALTER TABLE [Sasaite] ADD CONSTRAINT [PK_Sasaite_RcpID] PRIMARY KEY ([SasaiteID]); "

        sqls &= "ALTER TABLE [Sistemzurnals] ADD CONSTRAINT [PK_Sistemzurnals_SistemzurnalsID] PRIMARY KEY ([SistemzurnalsID]) ;"

        ' Besides the [ID] primary key, PreceID gets a UNIQUE constraint here as well. The seed
        ' row at the end of the batch takes the code '0'.
        sqls &= "ALTER TABLE [Prece] ADD CONSTRAINT [PK_Prece_PreceID] UNIQUE ([PreceID]); "

        'Indexus

        sqls &= "CREATE INDEX [INX_Personal_NmrNr] ON Personal ([NmrNr]);"

        ' Both indexes are plain, not UNIQUE. Duplicate NmrNr or Konts values are accepted.
        sqls &= "CREATE INDEX [INX_Account_Konts] ON Account ([Konts]);"

        ' In this older batch the foreign keys follow all primary keys in the same text. Every
        ' REFERENCES target already has its primary key when the constraint is added.
        sqls &= "ALTER TABLE AC ADD CONSTRAINT FK_AC_PersonalID FOREIGN KEY (PersonalID) REFERENCES Personal (PersonalID) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [ACDetala] ADD CONSTRAINT [FK_ACDetala_ACID] FOREIGN KEY ([ACID]) REFERENCES [AC] ([ACID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        sqls &= "ALTER TABLE [Alga] ADD CONSTRAINT [FK_Alga_AlgassarakstsID] FOREIGN KEY ([AlgassarakstsID]) REFERENCES [Algassaraksts] ([AlgassarakstsID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [Alga] ADD CONSTRAINT [FK_Alga_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [AlgaAutorligumuIzmaksa] ADD CONSTRAINT [FK_AlgaAutorligumuIzmaksa_AlgaAutorligumuIzmaksuSarakstsID] FOREIGN KEY ([AlgaAutorligumuIzmaksuSarakstsID]) REFERENCES [AlgaAutorligumuIzmaksuSaraksts] ([AlgaAutorligumuIzmaksuSarakstsID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [AlgaAutorligumuIzmaksa] ADD CONSTRAINT [FK_AlgaAutorligumuIzmaksa_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [AlgaAutorligumuSaraksts] ADD CONSTRAINT [FK_AlgaAutorligumuSaraksts_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [AlgaGramatina] ADD CONSTRAINT [FK_AlgaGramatina_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [AlgaNeapliekMin] ADD CONSTRAINT [FK_AlgaNeapliekMin_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        sqls &= "ALTER TABLE [AlgaVSAOIStatuss] ADD CONSTRAINT [FK_AlgaVSAOIStatuss_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [Avn] ADD CONSTRAINT [FK_Avn_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [Darbatabele] ADD CONSTRAINT [FK_Darbatabele_DarbatabelessarakstsID] FOREIGN KEY ([DarbatabelessarakstsID]) REFERENCES [Darbatabelessaraksts] ([DarbatabelessarakstsID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [Darbatabele] ADD CONSTRAINT [FK_Darbatabele_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [EPastsZurnals] ADD CONSTRAINT [FK_EPastsZurnals_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [Hrono] ADD CONSTRAINT [FK_Hrono_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        ' Hronokont, Log, PZrekviziti and both Sasaite columns reference Hrono. A Hrono row cannot
        ' be deleted while any of them points at it.
        sqls &= "ALTER TABLE [Hronokont] ADD CONSTRAINT [FK_Hronokont_HronoID] FOREIGN KEY ([HronoID]) REFERENCES [Hrono] ([HronoID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        sqls &= "ALTER TABLE [KomSaimn] ADD CONSTRAINT [FK_KomSaimn_KSPersonalID] FOREIGN KEY ([KSPersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        sqls &= "ALTER TABLE [KomSaimnBerns] ADD CONSTRAINT [FK_KomSaimnBerns_KSBKomSaimnID] FOREIGN KEY ([KSBKomSaimnID]) REFERENCES [KomSaimn] ([KomSaimnID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [Log] ADD CONSTRAINT [FK_Log_HronoID] FOREIGN KEY ([HronoID]) REFERENCES [Hrono] ([HronoID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        sqls &= "ALTER TABLE [Nealga] ADD CONSTRAINT [FK_Nealga_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        sqls &= "ALTER TABLE [Parskchild] ADD CONSTRAINT [FK_Parskchild_ParskID] FOREIGN KEY ([ParskID]) REFERENCES [Parsk] ([ParskID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        sqls &= "ALTER TABLE [PersNotik] ADD CONSTRAINT [FK_PersNotik_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [PLakts] ADD CONSTRAINT [FK_PLakts_PLsarakstsID] FOREIGN KEY ([PLsarakstsID]) REFERENCES [PLsaraksts] ([PLsarakstsID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [PLdati] ADD CONSTRAINT [FK_PLdati_PLsarakstsID] FOREIGN KEY ([PLsarakstsID]) REFERENCES [PLsaraksts] ([PLsarakstsID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [PLsaraksts] ADD CONSTRAINT [FK_PLsaraksts_PLgrupaID] FOREIGN KEY ([PLgrupaID]) REFERENCES [PLgrupa] ([PLgrupaID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        ' PreceCena links to the numeric Prece.ID, not to the text PreceID code.
        sqls &= "ALTER TABLE [PreceCena] ADD CONSTRAINT [FK_PreceCena_PreceSarakstsID] FOREIGN KEY ([PreceSarakstsID]) REFERENCES [Prece] ([ID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [PZrekviziti] ADD CONSTRAINT [FK_PZrekviziti_HronoID] FOREIGN KEY ([HronoID]) REFERENCES [Hrono] ([HronoID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        sqls &= "ALTER TABLE [Rcp] ADD CONSTRAINT [FK_Rcp_RcpSarakstsID] FOREIGN KEY ([RcpSarakstsID]) REFERENCES [RcpSaraksts] ([RcpSarakstsID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        sqls &= "ALTER TABLE [Sasaite] ADD CONSTRAINT [FK_Sasaite_HronoIDD] FOREIGN KEY ([HronoIDD]) REFERENCES [Hrono] ([HronoID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        sqls &= "ALTER TABLE [Sasaite] ADD CONSTRAINT [FK_Sasaite_HronoIDK] FOREIGN KEY ([HronoIDK]) REFERENCES [Hrono] ([HronoID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        ' NEWID() gives each created database its own identifier, stored as text.
        sqls &= "INSERT INTO Atslega (Key, Values) VALUES ('db_id',NEWID());"
        ' 'bilancesvaluta' and 'bilancesvaluta_1' both start with the value 'EUR'.
        sqls &= "INSERT INTO Atslega (Key, Values) VALUES ('bilancesvaluta','EUR');"
        sqls &= "INSERT INTO Atslega (Key, Values) VALUES ('bilancesvaluta_1','EUR');"
        ' The 'versija' row stores '324' as text in an nvarchar column.
        sqls &= "INSERT INTO Atslega (Key, Values) VALUES ('versija','324');"

        ' GetDate() stamps each Sistemzurnals row with the engine's current date and time at the
        ' moment the batch runs.
        sqls &= "INSERT INTO SistemZurnals (Sistemdatums, Lietotajs, Piezimes) VALUES (GetDate(),'Zalktis', 'Izveidota tukša datubāze');"
        ' The lookup uses 'DB_ID' while the row was stored as 'db_id'. It matches only because the
        ' database is created with CASE SENSITIVE FALSE.
        sqls &= "INSERT INTO SistemZurnals(Sistemdatums, Lietotajs, Piezimes) VALUES(GetDate(), 'Zalktis', 'DB_ID = ' + (SELECT [Values] FROM Atslega WHERE [Key] = '" & "DB_ID'));"
        ' This is the third seed row, so a freshly created file from this batch holds three
        ' Sistemzurnals rows.
        sqls &= "INSERT INTO SistemZurnals (Sistemdatums, Lietotajs, Piezimes) VALUES (GetDate(),'Zalktis', 'Datubāze modificēta uz 2019.2.324.versiju');"
        sqls &= "INSERT INTO Account ([Konts],[Nosaukums],[Valuta],[Sinan],[Tips],[Rezerve1],[Rezerve2],[KontsSlegums],[KontsTips]) " &
                " VALUES ('0','Konta plāns','EUR',0,0,'','',1,1);"
        ' Seeds Prece with the code '0'. Because PreceID is UNIQUE, no other item can use '0'.
        ' Every value is a quoted literal, including those for the int and datetime columns, so
        ' the engine's conversion of that text decides what is stored.
        sqls &= "INSERT INTO Prece ([PreceID],[Nosaukums],[Paklautiba],[PakPreGru],[Mervieniba],[Sertifikats],[Svitrkods],[Derigums],[Rezerve1],[Rezerve2],[Svars],[Materials],[PartijaPazime]) VALUES ('0','Visas preces','0','0','','','','','','','','','');"


        ' Returns the text only; nothing runs until a caller executes it.
        Return sqls
    End Function

    ''' <summary>
    ''' Current company schema: tables, primary keys, the Prece.PreceID unique constraint and two
    ''' indexes. The Atslega table starts empty here.
    ''' </summary>
    Private Shared Function SQL_2025_1_530() As String

        ' The statement order is tables first, then primary keys, then the Prece unique constraint
        ' and the two indexes. CreateVDB runs all of it in one call.
        Dim sqls As String = String.Empty
        ' Tabulu veidošana
        sqls = "CREATE TABLE [AC](" &
           "[ACID] int IDENTITY(1,1) NOT NULL," &
           "[SDatums] datetime NOT NULL," &
           "[BDatums] datetime NOT NULL," &
           "[Numurs] nvarchar(255) NOT NULL," &
           "[PersonalID] int NOT NULL," &
           "[Auto] nvarchar(255) NOT NULL," &
           "[AutoNr] nvarchar(255) NOT NULL," &
           "[Sakumskm] decimal NOT NULL," &
           "[Degviela] nvarchar(255) NOT NULL," &
           "[SDegviela] decimal NOT NULL," &
           "[BDegviela] decimal NOT NULL," &
           "[SanDegviela] decimal NOT NULL," &
           "[IzlDegviela] decimal NOT NULL," &
           "[Piezimes] nvarchar(255) NOT NULL); "


        ' Aktivs is NOT NULL and has no default, so every INSERT into Account must supply it.
        sqls &=
            "CREATE TABLE [Account](" &
            "[AccountID] int IDENTITY(1,1) NOT NULL," &
            "[Konts] nvarchar(10) NOT NULL," &
            "[Nosaukums] nvarchar(100) NOT NULL," &
            "[Valuta] nvarchar(3) NOT NULL," &
           "[Sinan] int NOT NULL," &
           "[Tips] int NOT NULL," &
           "[Rezerve1] nvarchar(255)," &
           "[Rezerve2] nvarchar(255)," &
           "[KontsSlegums] int NOT NULL," &
           "[KontsTips] int NOT NULL," &
           "[Aktivs] int NOT NULL);"

        ' The table is created as [ACdetala]; its primary key and foreign key statements spell it
        ' [ACDetala].
        sqls &=
            "CREATE TABLE [ACdetala](" &
            "[ACDetalaID] int IDENTITY(1,1) NOT NULL," &
            "[ACID] int NOT NULL," &
            "[Datums] datetime NOT NULL," &
            "[Marsruts] nvarchar(255) NOT NULL," &
            "[Pamatojums] nvarchar(255) NOT NULL," &
            "[Km] decimal NOT NULL);"

        ' Alga gains RezidentaStatuss as a NOT NULL int, compared with the older definition.
        sqls &= "CREATE TABLE [Alga](" &
            "[AlgaID] int IDENTITY(1,1) NOT NULL," &
            "[AlgassarakstsID] int NOT NULL," &
            "[Numurs] decimal NOT NULL," &
            "[PersonalID] int NOT NULL," &
            "[Faktdiena] decimal NOT NULL," &
           "[Plandiena] decimal NOT NULL," &
           "[Faktstunda] decimal NOT NULL," &
           "[Planstunda] decimal NOT NULL," &
           "[Faktalgasdiena] decimal NOT NULL," &
           "[PlanAlgasdiena] decimal NOT NULL," &
           "[Faktalgasstunda] decimal NOT NULL," &
           "[Planalgasstunda] decimal NOT NULL," &
           "[Piemaksa] decimal NOT NULL," &
           "[PiemaksaNakts] decimal NOT NULL," &
           "[PiemaksaVirsSt] decimal NOT NULL," &
           "[Atvalin] decimal NOT NULL," &
           "[Slimiba] decimal NOT NULL," &
           "[Neapliekmin] decimal NOT NULL," &
           "[Neapliekinval] decimal NOT NULL," &
           "[Neapliekapg] decimal NOT NULL," &
           "[Socnemlikme] decimal NOT NULL," &
            "[Socdevlikme] decimal NOT NULL," &
            "[Socnem] decimal NOT NULL," &
            "[Socdev] decimal NOT NULL," &
            "[IIN] decimal NOT NULL," &
            "[Atvilkumi] decimal NOT NULL," &
            "[Avanss] decimal NOT NULL," &
            "[NeapliekIen] decimal NOT NULL," &
            "[IINLikme] decimal NOT NULL," &
            "[Neapliekpolrep] decimal NOT NULL," &
            "[Neaplieknacpretkd] decimal NOT NULL," &
            "[Attaisnotieizdev] decimal NOT NULL," &
            "[Iempensijuf] decimal NOT NULL," &
            "[Neapliekiempensijuf] decimal NOT NULL," &
            "[Citiienakumi] decimal NOT NULL," &
            "[IrIesniegtaAlgasGramatina] int NOT NULL," &
            "[IrIesniegtsIesniegumsAtbrNo20] int NOT NULL," &
            "[AutomatisksAlguNodAprekins] int NOT NULL," &
            "[RezidentaStatuss] int NOT NULL);"

        ' IINKods is a decimal NOT NULL column added over the older definition.
        sqls &= "CREATE TABLE [AlgaAutorligumuIzmaksa](" &
           "[AlgaAutorligumuIzmaksaID] int IDENTITY(1,1) NOT NULL," &
           "[AlgaAutorligumuIzmaksuSarakstsID] int NOT NULL," &
           "[PersonalID] int NOT NULL," &
           "[Summa] decimal NOT NULL," &
           "[AttaisnotoIzdevumuLikme] decimal NOT NULL," &
           "[NeapliekamieMinimumi] decimal NOT NULL," &
           "[VSAOILikme] decimal NOT NULL," &
           "[AprekVSAOI] decimal NOT NULL," &
           "[IINLikme] decimal NOT NULL," &
           "[AprekIIN] decimal NOT NULL," &
           "[Izmaksa] decimal NOT NULL," &
           "[IINKods] decimal NOT NULL);"

        sqls &= "CREATE TABLE [AlgaAutorligumuIzmaksuSaraksts](" &
            "[AlgaAutorligumuIzmaksuSarakstsID] int IDENTITY(1,1) NOT NULL," &
            "[Numurs] nvarchar(255) NOT NULL," &
            "[AprMenesis] datetime NOT NULL," &
            "[IzmMenesis] datetime NOT NULL," &
          "[Piezimes] nvarchar(255) NOT NULL);"


        sqls &= "CREATE TABLE [AlgaAutorligumuSaraksts](" &
            "[AlgaAutorligumuSarakstsID] int IDENTITY(1,1) NOT NULL," &
            "[LigumaNumurs] nvarchar(255) NOT NULL," &
            "[PersonalID] int NOT NULL," &
            "[DatumsNo] datetime NOT NULL," &
            "[DatumsLidz] datetime NOT NULL," &
            "[LigumaSumma] decimal NOT NULL," &
            "[AttaisnotoIzdevumuLikme] decimal NOT NULL," &
            "[IINLikme] decimal NOT NULL," &
            "[VSAOILikme] decimal NOT NULL," &
            "[Piezimes] nvarchar(255) NOT NULL);"

        ' AlgaDNLSaraksts is new in this schema. It gets no foreign key in SQL_2025_1_530_Relac,
        ' so its PersonalID values are not checked against Personal.
        sqls &= "CREATE TABLE [AlgaDNLSaraksts](" &
            "[AlgaDNLSarakstsID] int IDENTITY(1,1) NOT NULL," &
            "[Numurs] nvarchar(255) NOT NULL," &
            "[PersonalID] int NOT NULL," &
            "[DatumsNo] datetime NOT NULL," &
            "[DatumsLidz] datetime NOT NULL," &
            "[Tips] int NOT NULL," &
            "[Veids] int NOT NULL," &
            "[AprDiena] int NOT NULL," &
            "[AprSumma] decimal NOT NULL," &
            "[Piezimes] nvarchar(255) NOT NULL);"

        sqls &= "CREATE TABLE [AlgaGramatina](" &
            "[AlgaGramatinaID] int IDENTITY(1,1) NOT NULL," &
            "[PersonalID] int NOT NULL," &
            "[DatumsNo] datetime NOT NULL," &
           "[DatumsLidz] datetime NOT NULL);"

        sqls &= "CREATE TABLE [AlgaNeapliekMin](" &
            "[AlgaNeapliekMinID] int IDENTITY(1,1) NOT NULL," &
            "[PersonalID] int NOT NULL," &
            "[DatumsNo] datetime NOT NULL," &
           "[DatumsLidz] datetime NOT NULL," &
           "[AlgaNeapliekMinimums] decimal NOT NULL);"

        ' AlgaRSSaraksts is also new and also gets no foreign key. Its PersonalID is not checked
        ' against Personal either.
        sqls &= "CREATE TABLE [AlgaRSSaraksts](" &
            "[AlgaRSSarakstsID] int IDENTITY(1,1) NOT NULL," &
            "[Numurs] nvarchar(255) NOT NULL," &
            "[PersonalID] int NOT NULL," &
            "[DatumsNo] datetime NOT NULL," &
            "[DatumsLidz] datetime NOT NULL," &
            "[Tips] int NOT NULL," &
            "[NEapliekmin] decimal NOT NULL," &
            "[NEapliekApgad] decimal NOT NULL," &
            "[Piezimes] nvarchar(255) NOT NULL);"

        ' This is the parent of Alga through AlgassarakstsID once the relations are added.
        sqls &= "CREATE TABLE [Algassaraksts](" &
                "[AlgassarakstsID] int IDENTITY(1,1) NOT NULL," &
                "[Numurs] nvarchar(255) NOT NULL," &
                "[DDskaits] int NOT NULL," &
                "[Komentari] nvarchar(255) NOT NULL," &
                "[AprMenesis] datetime NOT NULL," &
                "[IzmMenesis] datetime NOT NULL);"

        sqls &= "CREATE TABLE [AlgaVSAOIStatuss](" &
                "[AlgaVSAOIStatussID] int IDENTITY(1,1) NOT NULL," &
                "[PersonalID] int NOT NULL," &
                "[DatumsNo] datetime NOT NULL," &
                "[DatumsLidz] datetime NOT NULL," &
                "[StatussID] int NOT NULL);"

        ' The column names are Keyy and Valuee. The Access import maps Key and Value onto them, so
        ' renaming these columns breaks that mapping.
        sqls &= "CREATE TABLE [Atslega](" &
               "[AtslegaID] int IDENTITY(1,1) NOT NULL," &
               "[Keyy] nvarchar(100) NOT NULL," &
               "[Valuee] nvarchar(2000) NOT NULL);"
        ' Avn.Konts stays free text without a link to Account, as in the older schema.
        sqls &= "CREATE TABLE [Avn](" &
               "[AvnID] int IDENTITY(1,1) NOT NULL," &
               "[SDatums] datetime NOT NULL," &
               "[BDatums] datetime NOT NULL," &
               "[Numurs] nvarchar(255) NOT NULL," &
               "[PersonalID] int NOT NULL," &
               "[Konts] nvarchar(255) NOT NULL);"
        ' Darbatabele's foreign key column DarbatabelessarakstsID points at the table created
        ' next, whose identity column is spelled DarbaTabelesSarakstsID.
        sqls &= "CREATE TABLE [Darbatabele](" &
                "[DarbatabeleID] int IDENTITY(1,1) NOT NULL," &
                "[DarbatabelessarakstsID] int NOT NULL," &
                "[Numurs] decimal NOT NULL," &
                "[PersonalID] int NOT NULL," &
                "[D1] nvarchar(2) NOT NULL," &
                "[D2] nvarchar(2) NOT NULL," &
                "[D3] nvarchar(2) NOT NULL," &
               "[D4] nvarchar(2) NOT NULL," &
               "[D5] nvarchar(2) NOT NULL," &
               "[D6] nvarchar(2) NOT NULL," &
               "[D7] nvarchar(2) NOT NULL," &
               "[D8] nvarchar(2) NOT NULL," &
               "[D9] nvarchar(2) NOT NULL," &
               "[D10] nvarchar(2) NOT NULL," &
               "[D11] nvarchar(2) NOT NULL," &
               "[D12] nvarchar(2) NOT NULL," &
               "[D13] nvarchar(2) NOT NULL," &
               "[D14] nvarchar(2) NOT NULL," &
               "[D15] nvarchar(2) NOT NULL," &
               "[D16] nvarchar(2) NOT NULL," &
               "[D17] nvarchar(2) NOT NULL," &
               "[D18] nvarchar(2) NOT NULL," &
               "[D19] nvarchar(2) NOT NULL," &
               "[D20] nvarchar(2) NOT NULL," &
               "[D21] nvarchar(2) NOT NULL," &
               "[D22] nvarchar(2) NOT NULL," &
               "[D23] nvarchar(2) NOT NULL," &
               "[D24] nvarchar(2) NOT NULL," &
               "[D25] nvarchar(2) NOT NULL," &
               "[D26] nvarchar(2) NOT NULL," &
               "[D27] nvarchar(2) NOT NULL," &
               "[D28] nvarchar(2) NOT NULL," &
               "[D29] nvarchar(2) NOT NULL," &
               "[D30] nvarchar(2) NOT NULL," &
               "[D31] nvarchar(2) NOT NULL," &
               "[Tips1] decimal NOT NULL," &
                "[Tips2] decimal NOT NULL);"
        ' Relations and primary keys refer to this table as [Darbatabelessaraksts]. They rely on
        ' table names matching regardless of letter case.
        sqls &= "CREATE TABLE [DarbaTabelesSaraksts](" &
               "[DarbaTabelesSarakstsID] int IDENTITY(1,1) NOT NULL," &
               "[Numurs] nvarchar(255) NOT NULL," &
               "[Komentari] nvarchar(255) NOT NULL," &
               "[AprMenesis] datetime NOT NULL," &
               "[Izversts] int NOT NULL);"
        ' HronoID here has no foreign key to Hrono; only PersonalID is constrained in
        ' SQL_2025_1_530_Relac.
        sqls &= "CREATE TABLE [EPastsZurnals](" &
               "[EPastsZurnalsID] int IDENTITY(1,1) NOT NULL," &
               "[Datums] datetime NOT NULL," &
               "[PersonalID] int NOT NULL," &
               "[EPastsAdrese] nvarchar(255) NOT NULL," &
               "[Dokuments] nvarchar(max) NOT NULL," &
               "[HronoID] int NOT NULL);"

        ' Pamatojums is nvarchar(510) here, against 255 in SQL_2019_1_324, and the Links column is
        ' nullable.
        sqls &= "CREATE TABLE [Hrono](" &
                "[HronoID] int IDENTITY(1,1) NOT NULL," &
                "[Kontets] int NOT NULL," &
                "[Tips] int NOT NULL," &
                "[Datums] datetime NOT NULL," &
                "[DocName] nvarchar(50) NOT NULL," &
                "[Docnr] nvarchar(50) NOT NULL," &
                "[PersonalID] int NOT NULL," &
                "[Valutaskods] nvarchar(3) NOT NULL," &
                "[Pamatojums] nvarchar(510) NOT NULL," &
                "[Dateterm] datetime," &
                "[Fadr] nvarchar(255) NOT NULL," &
                "[Kadr] nvarchar(255) NOT NULL," &
                "[GadaID] int NOT NULL," &
                "[Rezerve1] nvarchar(255)," &
                "[Rezerve2] nvarchar(255)," &
                "[Rezerve3] nvarchar(255)," &
                "[SagDatums] datetime NOT NULL," &
                "[ProjektsID] int NOT NULL," &
                "[Links] nvarchar(255));"


        ' Hronokont is unchanged from the older schema, with NOT NULL Rezerve columns and a text
        ' PreceID.
        sqls &= "CREATE TABLE [Hronokont](" &
            "[HronokontID] int IDENTITY(1,1) NOT NULL," &
            "[HronoID] int NOT NULL," &
            "[DKonts] nvarchar(50) NOT NULL," &
            "[Ddaudzums] decimal NOT NULL," &
            "[KKonts] nvarchar(50) NOT NULL," &
            "[PreceID] nvarchar(255) NOT NULL," &
            "[SummaBIL] decimal NOT NULL," &
            "[Summa] decimal NOT NULL," &
            "[Text] nvarchar(255) NOT NULL," &
            "[Tips] int NOT NULL," &
            "[Rezerve1] nvarchar(255) NOT NULL," &
            "[Rezerve2] nvarchar(255) NOT NULL," &
            "[Rezerve3] nvarchar(255) NOT NULL," &
            "[Cena] decimal NOT NULL," &
            "[PVN] nvarchar(255) NOT NULL," &
            "[Partija] nvarchar(100) NOT NULL," &
            "[AkcizeMarka] nvarchar(255) NOT NULL);"

        ' KomSaimn is unchanged from the older schema; KSPersonalID is later linked to Personal.
        sqls &= "CREATE TABLE [KomSaimn](" &
            "[KomSaimnID] int IDENTITY(1,1) NOT NULL," &
            "[KSTips] int NOT NULL," &
            "[KSKods] int NOT NULL," &
            "[KSPersonalID] int NOT NULL," &
            "[KSDatumsNo] datetime NOT NULL," &
            "[KSDatumsLidz] datetime NOT NULL," &
            "[KSNosaukums] nvarchar(255) NOT NULL," &
            "[KSMervieniba] nvarchar(255) NOT NULL," &
            "[KSDaudzumsNo] decimal NOT NULL," &
            "[KSDaudzumsLidz] decimal NOT NULL," &
            "[KSCena] decimal NOT NULL," &
            "[KSPVNLikme] int NOT NULL," &
            "[KSKonts] nvarchar(255) NOT NULL);"

        ' KomSaimnBerns rows become children of KomSaimn through KSBKomSaimnID.
        sqls &= "CREATE TABLE [KomSaimnBerns](" &
            "[KomSaimnBernsID] int IDENTITY(1,1) NOT NULL," &
            "[KSBKomSaimnID] int NOT NULL," &
            "[KSBDatums] datetime NOT NULL," &
            "[KSBDaudzumsNo] decimal NOT NULL," &
            "[KSBDaudzumsLidz] decimal NOT NULL," &
             "[KSBCena] decimal NOT NULL);"

        ' Serija holds up to three characters, NumursNo and NumursLidz are ints, and Hash is
        ' nvarchar(64). No foreign key is added for this table.
        sqls &= "CREATE TABLE [KvitsIzlietojums](" &
                "[KvitsIzlietojumsID] int IDENTITY(1,1) NOT NULL," &
                "[IesniedzejaVeids] nvarchar(1) NOT NULL," &
                "[KvisuVeids] nvarchar(1) NOT NULL," &
                "[Grupa] nvarchar(1) NOT NULL," &
                "[DatumsReg] datetime NOT NULL," &
                "[DatumsIzrakstisanas] datetime NOT NULL," &
                "[Serija] nvarchar(3) NOT NULL," &
                "[NumursNo] int NOT NULL," &
                "[NumursLidz] int NOT NULL," &
                "[Summa] decimal NOT NULL," &
                "[VardsUzvards] nvarchar(255) NOT NULL," &
                "[PersonasKods] nvarchar(50) NOT NULL," &
                "[Hash] nvarchar(64) NOT NULL);"

        ' KvitsIzlietojumsDetal.KvitsIzlietojumsID gets no foreign key, so detail rows are not
        ' checked against KvitsIzlietojums. UzGID is unconstrained as well.
        sqls &= "CREATE TABLE [KvitsIzlietojumsDetal](" &
                "[KvitsIzlietojumsDetalID] int IDENTITY(1,1) NOT NULL," &
                "[KvitsIzlietojumsID] int NOT NULL," &
                "[Pakalpojums] nvarchar(255) NOT NULL," &
                "[UzGID] int NOT NULL," &
                "[Daudzums] decimal NOT NULL," &
                "[Cena] decimal NOT NULL," &
                "[Vertiba] decimal NOT NULL," &
                "[Atlaides] decimal NOT NULL," &
                "[PvnLikme] int NOT NULL," &
                "[PvnSumma] decimal NOT NULL," &
                "[Summa] decimal NOT NULL);"

        ' Only the identity primary key is added to Lietotajs. Nothing makes Email unique.
        sqls &= "CREATE TABLE [Lietotajs](" &
            "[LietotajsID] int IDENTITY(1,1) NOT NULL," &
            "[Email] nvarchar(255) NOT NULL," &
            "[Vards] nvarchar(255) NOT NULL," &
            "[Uzvards] nvarchar(255) NOT NULL," &
            "[Hash] nvarchar(255) NOT NULL," &
            "[HashDate] datetime NOT NULL," &
            "[LomaID] int NOT NULL," &
            "[Laiks] datetime NOT NULL);"

        ' LietotajsDarbs.LietotajsID has no foreign key to Lietotajs.
        sqls &= "CREATE TABLE [LietotajsDarbs](" &
            "[LietotajsDarbsID] int IDENTITY(1,1) NOT NULL," &
            "[LietotajsID] int NOT NULL," &
            "[TimeIN] datetime NOT NULL," &
            "[TimeOUT] datetime NOT NULL," &
            "[Machine] nvarchar(255) NOT NULL);"

        ' This table repeats every Lietotajs column and adds LietotajsID and ChangeByUserID, so
        ' one row can hold a full copy of a user row.
        sqls &= "CREATE TABLE [LietotajsHistory](" &
                "[LietotajsHistoryID] int IDENTITY(1,1) NOT NULL," &
                "[LietotajsID] int NOT NULL," &
                "[Email] nvarchar(255) NOT NULL," &
                "[Vards] nvarchar(255) NOT NULL," &
                "[Uzvards] nvarchar(255) NOT NULL," &
                "[Hash] nvarchar(255) NOT NULL," &
                "[HashDate] datetime NOT NULL," &
                "[LomaID] int NOT NULL," &
                "[Laiks] datetime NOT NULL," &
                "[ChangeByUserID] int NOT NULL);"


        ' The Log table is unchanged from the older schema and is linked to Hrono in the relations
        ' batch.
        sqls &= "CREATE TABLE [Log](" &
            "[LogID] int IDENTITY(1,1) NOT NULL," &
            "[HronoID] int NOT NULL," &
            "[Operacija] int NOT NULL," &
            "[Summa] decimal NOT NULL," &
            "[Valuta] nvarchar(3) NOT NULL," &
            "[SummaBIL] decimal NOT NULL," &
            "[Debets] nvarchar(50) NOT NULL," &
            "[Kredits] nvarchar(50) NOT NULL," &
            "[Ierakstaliet] nvarchar(255) NOT NULL," &
            "[Ierakstadat] datetime NOT NULL);"

        sqls &= "CREATE TABLE [Currency](" &
            "[CurrencyID] int IDENTITY(1,1) NOT NULL," &
            "[Kods] nvarchar(3) NOT NULL," &
            "[Nosaukums] nvarchar(50) NOT NULL," &
            "[Sika] nvarchar(250) NOT NULL," &
            "[NosaukumsDaudz] nvarchar(255) NOT NULL," &
            "[SikaDaudz] nvarchar(255) NOT NULL);"

        ' CurrencyCode is filled from the Access column Valutaskods, but only when the source
        ' table is Naudaskurss.
        sqls &= "CREATE TABLE [CurrencyRate](" &
            "[CurrencyRateID] int IDENTITY(1,1) NOT NULL," &
            "[Rate] decimal NOT NULL," &
            "[Datums] datetime NOT NULL," &
            "[CurrencyCode] nvarchar(3) NOT NULL);"

        sqls &= "CREATE TABLE [Nealga](" &
            "[NealgaID] int IDENTITY(1,1) NOT NULL," &
            "[PersonalID] int NOT NULL," &
            "[Kods] int NOT NULL," &
            "[KodsTeksts] nvarchar(255) NOT NULL," &
            "[Atskaitesdatums] datetime NOT NULL," &
            "[Periodsno] datetime NOT NULL," &
            "[Periodslidz] datetime NOT NULL," &
            "[Izmdatums] datetime NOT NULL," &
            "[Ienemums] decimal NOT NULL," &
            "[Neapliekien] decimal NOT NULL," &
            "[Neapliekmin] decimal NOT NULL," &
            "[Atvieglapgad] decimal NOT NULL," &
            "[Papildatvieglkods] int NOT NULL," &
            "[Papildatvieglsumma] decimal NOT NULL," &
            "[Vsaoisumma] decimal NOT NULL," &
            "[Iemprivpensfondos] decimal NOT NULL," &
            "[Dzivibasapdrospremijaaruzkraj] decimal NOT NULL," &
            "[Dzivibasapdrospremijabezuzkraj] decimal NOT NULL," &
            "[Izdevumi] decimal NOT NULL," &
            "[Ienakumsnokurarekina] decimal NOT NULL," &
            "[IIN] decimal NOT NULL);"

        ' Parsk is unchanged from the older schema and is the parent of Parskchild.
        sqls &= "CREATE TABLE [Parsk](" &
                "[ParskID] int IDENTITY(1,1) NOT NULL," &
                "[Parskveids] int NOT NULL," &
                "[Parskrinda1] nvarchar(255) NOT NULL," &
                "[Parskrinda2] nvarchar(255) NOT NULL," &
                "[Parskatkods] int NOT NULL);"

        ' Imported rows reach this column through the "Parskatchild" to "Parskchild" rename in
        ' ExportDataFromAccessToVistaDB.
        sqls &= "CREATE TABLE [Parskchild](" &
                "[ParskchildID] int IDENTITY(1,1) NOT NULL," &
                "[ParskID] int NOT NULL," &
                "[Parskkonts] nvarchar(50) NOT NULL," &
                "[Skaitisana] nvarchar(50) NOT NULL);"

        ' PersNotik is unchanged from the older schema; PersonalID is linked to Personal later.
        sqls &= "CREATE TABLE [PersNotik](" &
                "[PersNotikID] int IDENTITY(1,1) NOT NULL," &
                "[PersonalID] int NOT NULL," &
                "[SDatums] datetime NOT NULL," &
                "[BDatums] datetime NOT NULL," &
                "[Teksts] nvarchar(255) NOT NULL," &
                "[PersNotikSumma] decimal NOT NULL," &
                "[PersNotikDokuments] nvarchar(255) NOT NULL," &
                "[PersNotikKods] nvarchar(10) NOT NULL," &
                "[ValstsKods] nvarchar(2) NOT NULL," &
                "[ProfKods] nvarchar(20) NOT NULL," &
                "[PersNotikDokumentsNr] nvarchar(100) NOT NULL);"

        ' Personal gains Autor_atl_sanemejs and RaditPKrekinos, both NOT NULL ints, compared with
        ' the older definition.
        sqls &= "CREATE TABLE[Personal](" &
                "[PersonalID] int IDENTITY(1,1) NOT NULL," &
                "[Name] nvarchar(255) NOT NULL," &
                "[Adresscity] nvarchar(250)," &
                "[Adressstreet] nvarchar(250)," &
                "[Bankname] nvarchar(250)," &
                "[Bankcode] nvarchar(250)," &
                "[Konts1] nvarchar(250)," &
                "[Konts2] nvarchar(250)," &
                "[PaseID] nvarchar(250)," &
                "[NmrNr] nvarchar(250)," &
                "[PvnNr] nvarchar(250)," &
                "[Tips] int NOT NULL," &
                "[Tips1] int NOT NULL," &
                "[AccessID] nvarchar(255) NOT NULL," &
                "[P] nvarchar(250) NOT NULL," &
                "[Piezimes] nvarchar(255) NOT NULL," &
                "[Numurators] int NOT NULL," &
                "[PTips] decimal NOT NULL," &
                "[Vards] nvarchar(255) NOT NULL," &
                "[Pastaindekss] nvarchar(255) NOT NULL," &
                "[ValstsID] int NOT NULL," &
                "[Telefons] nvarchar(255)," &
                "[Fakss] nvarchar(255)," &
                "[Aktivs] int NOT NULL," &
                 "[IlnNr] nvarchar(50) NOT NULL," &
                 "[Autor_atl_sanemejs] int NOT NULL," &
                "[RaditPKrekinos] int NOT NULL);"


        ' Piesaiste joins two Hrono rows through PayHronoID and InvoiceHronoID. Unlike Sasaite,
        ' neither column gets a foreign key.
        sqls &= "CREATE TABLE [Piesaiste](" &
            "[PiesaisteID] int IDENTITY(1,1) NOT NULL," &
            "[PayHronoID] int NOT NULL," &
            "[InvoiceHronoID] int NOT NULL," &
            "[PiesaisteSumma] decimal NOT NULL," &
            "[RaditIzdruka] int NOT NULL," &
            "[Laiks] datetime NOT NULL," &
            "[LietotajsID] int NOT NULL);"

        sqls &= "CREATE TABLE [PLakts](" &
                "[PLaktsID] int IDENTITY(1,1) NOT NULL," &
                "[PLsarakstsID] int NOT NULL," &
                "[PLaktsveids] int NOT NULL," &
                "[PLaktsnr] nvarchar(255) NOT NULL," &
                "[PLaktspiezime1] nvarchar(255) NOT NULL," &
                "[PLaktspiezime2] nvarchar(255) NOT NULL," &
                "[PLaktspiezime3] nvarchar(255) NOT NULL," &
                "[PLaktskomisijasdatums] datetime NOT NULL," &
                "[PLaktskomisijasdok] nvarchar(255) NOT NULL," &
                "[PLaktskomisija1] nvarchar(255) NOT NULL," &
                "[PLaktskomisija2] nvarchar(255) NOT NULL," &
                "[PLaktskomisija3] nvarchar(255) NOT NULL," &
                "[PLaktskomisija4] nvarchar(255) NOT NULL);"

        sqls &= "CREATE TABLE [PLdati] (" &
                "[PLdatiID] int IDENTITY(1,1) NOT NULL," &
                "[PLsarakstsID] int NOT NULL," &
                "[PLdatidatums] datetime NOT NULL," &
                "[PLsumplus] decimal NOT NULL," &
                "[PLsumminus] decimal NOT NULL," &
                "[PLdatikods] decimal NOT NULL," &
                "[PLpiezime] nvarchar(255) NOT NULL);"

        sqls &= "CREATE TABLE [PLgrupa](" &
                "[PLgrupaID] int IDENTITY(1,1) NOT NULL," &
                "[PLgrupakods] nvarchar(255) NOT NULL," &
                "[PLgrupanosaukums] nvarchar(255) NOT NULL);"

        sqls &= "CREATE TABLE[PLsaraksts](" &
                "[PLsarakstsID] int IDENTITY(1,1) NOT NULL," &
                "[PLgrupaID] int NOT NULL," &
                "[PLinvnr] nvarchar(255) NOT NULL," &
                "[PLkartnr] nvarchar(255) NOT NULL," &
                "[PLnosaukums] nvarchar(255) NOT NULL," &
                "[PLsakdatums] datetime NOT NULL," &
                "[PLsakdokuments] nvarchar(255) NOT NULL," &
                "[PLfinnoliet] decimal NOT NULL," &
                "[PLnodnoliet] decimal NOT NULL," &
                "[PLstrukturvienibaID] int NOT NULL," &
                "[PLpersonalID] int NOT NULL);"

        ' Prece gains MinDaudzums as a NOT NULL decimal.
        sqls &= "CREATE TABLE[Prece](" &
               "[ID] int IDENTITY(1,1) NOT NULL," &
               "[PreceID] nvarchar(255) NOT NULL," &
               "[Nosaukums] nvarchar(255) NOT NULL," &
               "[Paklautiba] nvarchar(255) NOT NULL," &
               "[PakPreGru] int NOT NULL," &
               "[Mervieniba] nvarchar(50) NOT NULL," &
               "[Sertifikats] nvarchar(255)," &
               "[Svitrkods] nvarchar(255)," &
               "[Derigums] datetime," &
               "[Rezerve1] nvarchar(255) NOT NULL," &
               "[Rezerve2] nvarchar(255) NOT NULL," &
               "[Svars] nvarchar(255)," &
               "[Materials] nvarchar(255)," &
               "[PartijaPazime] int NOT NULL," &
                "[MinDaudzums] decimal NOT NULL);"

        sqls &= "CREATE TABLE[PreceCena](" &
               "[PreceCenaID] int IDENTITY(1,1) NOT NULL," &
               "[PreceSarakstsID] int NOT NULL," &
               "[ValutaKods] nvarchar(3) NOT NULL," &
               "[Cena_iep] decimal NOT NULL," &
               "[Cena_pard] decimal NOT NULL," &
               "[Cena_1] decimal NOT NULL," &
               "[Cena_2] decimal NOT NULL," &
               "[Cena_3] decimal NOT NULL);"

        sqls &= "CREATE TABLE[Projekts](" &
                "[ProjektsID] int IDENTITY(1,1) NOT NULL," &
                "[Kods] nvarchar(255) NOT NULL," &
                "[Nosaukums] nvarchar(255) NOT NULL," &
               "[Piezimes] nvarchar(255) NOT NULL);"

        sqls &= "CREATE TABLE [PZrekviziti](" &
                "[PZrekvizitiID] int IDENTITY(1,1) NOT NULL," &
                "[HronoID] int NOT NULL," &
               "[TransportspersonalID] int NOT NULL," &
               "[Automarka] nvarchar(255) NOT NULL," &
               "[Soferis] nvarchar(255) NOT NULL," &
               "[Darijumaapraksts] nvarchar(255) NOT NULL," &
               "[DRN] nvarchar(255) NOT NULL," &
               "[Iepakojums] nvarchar(255) NOT NULL," &
               "[ProjektsID] nvarchar(255) NOT NULL," &
               "[AgentsID] int NOT NULL," &
               "[BankaRekvizitiVariants] int NOT NULL);"

        sqls &= "CREATE TABLE [Rcp](" &
             "[RcpID] int IDENTITY(1,1) NOT NULL," &
               "[RcpSarakstsID] int NOT NULL," &
               "[PreceID] nvarchar(255) NOT NULL," &
               "[Daudzums] decimal NOT NULL);"

        sqls &= "CREATE TABLE [RcpSaraksts](" &
               "[RcpSarakstsID] int IDENTITY(1,1) NOT NULL," &
               "[RcpNr] nvarchar(255) NOT NULL," &
               "[RcpNosaukums] nvarchar(255) NOT NULL," &
              "[RcpPiezimes] nvarchar(255) NOT NULL," &
              "[RcpDatums] datetime NOT NULL," &
              "[PreceID] nvarchar(255) NOT NULL," &
              "[RcpDaudzums] decimal NOT NULL," &
              "[RcpPapildizmaksas] decimal NOT NULL);"

        ' Imported rows fill SasummaBIL from the Access column SasummaLVL through the column
        ' rename in ExportDataFromAccessToVistaDB.
        sqls &= "CREATE TABLE [Sasaite](" &
                "[SasaiteID] int IDENTITY(1,1) NOT NULL," &
                "[HronoIDD] int NOT NULL," &
                "[HronoIDK] int NOT NULL," &
                "[Konts] nvarchar(255) NOT NULL," &
                "[SasummaBIL] decimal NOT NULL);"

        ' Sistemzurnals starts empty in this schema, because no INSERT statements follow.
        sqls &= "CREATE TABLE [Sistemzurnals](" &
              "[SistemzurnalsID] int IDENTITY(1,1) NOT NULL," &
              "[Sistemdatums] datetime NOT NULL," &
              "[Lietotajs] nvarchar(255) NOT NULL," &
              "[Piezimes] nvarchar(255) NOT NULL);"

        ' UserEventList.UserID and ChangeByUserID have no foreign keys to Lietotajs.
        sqls &= "CREATE TABLE [UserEventList](" &
            "[UserEventListID] int IDENTITY(1,1) NOT NULL," &
             "[UserID] int NOT NULL," &
             "[Laiks] datetime NOT NULL," &
             "[EventCode] int NOT NULL," &
             "[Description] nvarchar(255) NOT NULL," &
             "[Machine] nvarchar(255) NOT NULL," &
            "[ChangeByUserID] int NOT NULL);"

        ' Indeksu pievienošana


        'Primāras atslēgas
        sqls &= "ALTER TABLE AC ADD CONSTRAINT PK_AC_ACID PRIMARY KEY (ACID);"

        ' [ACDetala] differs in letter case from the CREATE name [ACdetala], in the same way as
        ' the Darbatabelessaraksts statement below.
        sqls &= "ALTER TABLE [ACDetala] ADD CONSTRAINT [PK_ACDetala_ACDetalaID] PRIMARY KEY ([ACDetalaID]);"

        sqls &= "ALTER TABLE [Account] ADD CONSTRAINT [PK_Account_AccountID] PRIMARY KEY ([AccountID]);"

        sqls &= "ALTER TABLE [Alga] ADD CONSTRAINT [PK_Alga_AlgaID] PRIMARY KEY ([AlgaID]);"

        sqls &= "ALTER TABLE [AlgaAutorligumuIzmaksa] ADD CONSTRAINT [PK_AlgaAutorligumuIzmaksa_AlgaAutorligumuIzmaksaID] PRIMARY KEY ([AlgaAutorligumuIzmaksaID]); "

        sqls &= "ALTER TABLE [AlgaAutorligumuIzmaksuSaraksts] ADD CONSTRAINT [PK_AlgaAutorligumuIzmaksuSaraksts_AlgaAutorligumuIzmaksuSarakstsID] PRIMARY KEY ([AlgaAutorligumuIzmaksuSarakstsID]);"

        sqls &= "ALTER TABLE [AlgaAutorligumuSaraksts] ADD CONSTRAINT [PK_AlgaAutorligumuSaraksts_AlgaAutorligumuSarakstsID] PRIMARY KEY ([AlgaAutorligumuSarakstsID]); "

        ' The new tables AlgaDNLSaraksts and AlgaRSSaraksts get primary keys like every other
        ' table, though no relations.
        sqls &= "ALTER TABLE [AlgaDNLSaraksts] ADD CONSTRAINT [PK_AlgaDNLSaraksts_AlgaDNLSarakstsID] PRIMARY KEY ([AlgaDNLSarakstsID]); "

        sqls &= "ALTER TABLE [AlgaGramatina] ADD CONSTRAINT [PK_AlgaGramatina_AlgaGramatinaID] PRIMARY KEY ([AlgaGramatinaID]); "

        sqls &= "ALTER TABLE [AlgaNeapliekMin] ADD CONSTRAINT [PK_AlgaNeapliekMin_AlgaNeapliekMinID] PRIMARY KEY ([AlgaNeapliekMinID]); "

        sqls &= "ALTER TABLE [AlgaRSSaraksts] ADD CONSTRAINT [PK_AlgaRSSaraksts_AlgaRSSarakstsID] PRIMARY KEY ([AlgaRSSarakstsID]); "

        sqls &= "ALTER TABLE [Algassaraksts] ADD CONSTRAINT [PK_Algassaraksts_AlgassarakstsID] PRIMARY KEY ([AlgassarakstsID]); "

        sqls &= "ALTER TABLE [AlgaVSAOIStatuss] ADD CONSTRAINT [PK_AlgaVSAOIStatuss_AlgaVSAOIStatussID] PRIMARY KEY ([AlgaVSAOIStatussID]); "

        ' The Atslega primary key covers only AtslegaID. Two rows with the same Keyy are allowed.
        sqls &= "ALTER TABLE [Atslega] ADD CONSTRAINT [PK_Atslega_AtslegaID] PRIMARY KEY ([AtslegaID]); "

        sqls &= "ALTER TABLE [Avn] ADD CONSTRAINT [PK_Avn_AvnID] PRIMARY KEY ([AvnID]); "

        sqls &= "ALTER TABLE [Darbatabele] ADD CONSTRAINT [PK_Darbatabele_DarbatabeleID] PRIMARY KEY ([DarbatabeleID]); "

        ' Written in a different letter case from the CREATE TABLE name [DarbaTabelesSaraksts];
        ' the statement relies on case-insensitive table names.
        sqls &= "ALTER TABLE [Darbatabelessaraksts] ADD CONSTRAINT [PK_Darbatabelessaraksts_DarbatabelessarakstsID] PRIMARY KEY ([DarbatabelessarakstsID]); "

        sqls &= "ALTER TABLE [EPastsZurnals] ADD CONSTRAINT [PK_EPastsZurnals_EPastsZurnalsID] PRIMARY KEY ([EPastsZurnalsID]); "

        sqls &= "ALTER TABLE [Hronokont] ADD CONSTRAINT [PK_Hronokont_HronokontID] PRIMARY KEY ([HronokontID]); "

        sqls &= "ALTER TABLE [KomSaimn] ADD CONSTRAINT [PK_KomSaimn_KomSaimnID] PRIMARY KEY ([KomSaimnID]) ;"

        sqls &= "ALTER TABLE [KomSaimnBerns] ADD CONSTRAINT [PK_KomSaimnBerns_KomSaimnBernsID] PRIMARY KEY ([KomSaimnBernsID]); "

        ' KvitsIzlietojums and its detail table each get only a primary key; no relation joins
        ' them.
        sqls &= "ALTER TABLE [KvitsIzlietojums] ADD CONSTRAINT [PK_KvitsIzlietojums_KvitsIzlietojumsID] PRIMARY KEY ([KvitsIzlietojumsID]); "

        sqls &= "ALTER TABLE [KvitsIzlietojumsDetal] ADD CONSTRAINT [PK_KvitsIzlietojumsDetal_KvitsIzlietojumsDetalID] PRIMARY KEY ([KvitsIzlietojumsDetalID]); "

        sqls &= "ALTER TABLE [Lietotajs] ADD CONSTRAINT [PK_Lietotajs_LietotajsID] PRIMARY KEY ([LietotajsID]); "

        sqls &= "ALTER TABLE [LietotajsDarbs] ADD CONSTRAINT [PK_LietotajsDarbs_LietotajsDarbsID] PRIMARY KEY ([LietotajsDarbsID]); "
        ' LietotajsHistory gets its own identity key, so several history rows may carry the same
        ' LietotajsID.
        sqls &= "ALTER TABLE [LietotajsHistory] ADD CONSTRAINT [PK_LietotajsHistory_LietotajsHistoryID] PRIMARY KEY ([LietotajsHistoryID]); "

        sqls &= "ALTER TABLE [Log] ADD CONSTRAINT [PK_Log_LogID] PRIMARY KEY ([LogID]) ;"

        sqls &= "ALTER TABLE [Currency] ADD CONSTRAINT [PK_Currency_CurrencyID] PRIMARY KEY ([CurrencyID]) ;"

        sqls &= "ALTER TABLE [CurrencyRate] ADD CONSTRAINT [PK_CurrencyRate_CurrencyRateID] PRIMARY KEY ([CurrencyRateID]);"

        sqls &= "ALTER TABLE [Nealga] ADD CONSTRAINT [PK_Nealga_NealgaID] PRIMARY KEY ([NealgaID]) ;"

        sqls &= "ALTER TABLE [Parsk] ADD CONSTRAINT [PK_Parsk_ParskID] PRIMARY KEY ([ParskID]); "

        ' The constraint name follows the renamed column ParskchildID; the older schema uses
        ' PK_Parskchild_ParskatchildID.
        sqls &= "ALTER TABLE [Parskchild] ADD CONSTRAINT [PK_Parskchild_ParskchildID] PRIMARY KEY ([ParskchildID]);"

        sqls &= "ALTER TABLE [Hrono] ADD CONSTRAINT [PK_Hrono_HronoID] PRIMARY KEY ([HronoID]); "

        sqls &= "ALTER TABLE [PersNotik] ADD CONSTRAINT [PK_PersNotik_PersNotikID] PRIMARY KEY ([PersNotikID]); "

        sqls &= "ALTER TABLE [Personal] ADD CONSTRAINT [PK_Personal_PersonalID] PRIMARY KEY ([PersonalID]) ;"

        ' Piesaiste gets only this primary key; its Hrono columns stay unconstrained.
        sqls &= "ALTER TABLE [Piesaiste] ADD CONSTRAINT [PK_Piesaiste_PiesaisteID] PRIMARY KEY ([PiesaisteID]); "

        sqls &= "ALTER TABLE [PLakts] ADD CONSTRAINT [PK_PLakts_PLaktsID] PRIMARY KEY ([PLaktsID]); "

        sqls &= "ALTER TABLE [PLdati] ADD CONSTRAINT [PK_PLdati_PLdatiID] PRIMARY KEY ([PLdatiID]); "

        sqls &= "ALTER TABLE [PLgrupa] ADD CONSTRAINT [PK_PLgrupa_PLgrupaID] PRIMARY KEY ([PLgrupaID]) ;"

        sqls &= "ALTER TABLE [PLsaraksts] ADD CONSTRAINT [PK_PLsaraksts_PLsarakstsID] PRIMARY KEY ([PLsarakstsID]); "

        sqls &= "ALTER TABLE [Prece] ADD CONSTRAINT [PK_Prece_ID] PRIMARY KEY ([ID]); "

        sqls &= "ALTER TABLE [PreceCena] ADD CONSTRAINT [PK_PreceCena_PreceCenaID] PRIMARY KEY ([PreceCenaID]) ;"

        sqls &= "ALTER TABLE [Projekts] ADD CONSTRAINT [PK_Projekts_ProjektsID] PRIMARY KEY ([ProjektsID]); "

        sqls &= "ALTER TABLE [PZrekviziti] ADD CONSTRAINT [PK_PZrekviziti_PZrekvizitiID] PRIMARY KEY ([PZrekvizitiID]) ;"

        sqls &= "ALTER TABLE [Rcp] ADD CONSTRAINT [PK_Rcp_RcpID] PRIMARY KEY ([RcpID]); "

        sqls &= "ALTER TABLE [RcpSaraksts] ADD CONSTRAINT [PK_RcpSaraksts_RcpSarakstsID] PRIMARY KEY ([RcpSarakstsID]); "

        ' The same name PK_Sasaite_RcpID as in the older schema, still covering SasaiteID.
        sqls &= "ALTER TABLE [Sasaite] ADD CONSTRAINT [PK_Sasaite_RcpID] PRIMARY KEY ([SasaiteID]); "

        sqls &= "ALTER TABLE [Sistemzurnals] ADD CONSTRAINT [PK_Sistemzurnals_SistemzurnalsID] PRIMARY KEY ([SistemzurnalsID]) ;"

        ' UserEventList's primary key is the last one in the list, and every table created above
        ' has one.
        sqls &= "ALTER TABLE [UserEventList] ADD CONSTRAINT [PK_UserEventList_UserEventListID] PRIMARY KEY ([UserEventListID]); "


        ' Despite the PK_ prefix this is a UNIQUE constraint; [ID] stays the primary key.
        ' Hronokont, Rcp and RcpSaraksts store the text PreceID with no foreign key, so this
        ' uniqueness is the only rule keeping those codes unambiguous.
        sqls &= "ALTER TABLE [Prece] ADD CONSTRAINT [PK_Prece_PreceID] UNIQUE ([PreceID]); "

        'Indexus

        sqls &= "CREATE INDEX [INX_Personal_NmrNr] ON Personal ([NmrNr]);"

        sqls &= "CREATE INDEX [INX_Account_Konts] ON Account ([Konts]);"


        ' Returns the text only. CreateVDB runs it and UpdateVDBwRelax adds the relations
        ' afterwards.
        Return sqls
    End Function
    ''' <summary>
    ''' Foreign keys for the schema from SQL_2025_1_530. This must run on a file that already has
    ''' all those tables and primary keys, because every REFERENCES target has to exist first.
    ''' </summary>
    Private Shared Function SQL_2025_1_530_Relac() As String

        ' The text starts empty and receives only ALTER TABLE ... FOREIGN KEY statements: no
        ' tables, indexes or rows.
        Dim sqls As String = String.Empty

        ' All relations use ON DELETE and ON UPDATE NO ACTION. Deleting a parent row that still
        ' has children fails instead of cascading.
        sqls &= "ALTER TABLE AC ADD CONSTRAINT FK_AC_PersonalID FOREIGN KEY (PersonalID) REFERENCES Personal (PersonalID) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        ' [ACDetala] here must resolve to the table created as [ACdetala].
        sqls &= "ALTER TABLE [ACDetala] ADD CONSTRAINT [FK_ACDetala_ACID] FOREIGN KEY ([ACID]) REFERENCES [AC] ([ACID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        ' With this key in place, every Alga row must name an existing Algassaraksts row. An
        ' import therefore has to fill Algassaraksts before Alga.
        sqls &= "ALTER TABLE [Alga] ADD CONSTRAINT [FK_Alga_AlgassarakstsID] FOREIGN KEY ([AlgassarakstsID]) REFERENCES [Algassaraksts] ([AlgassarakstsID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [Alga] ADD CONSTRAINT [FK_Alga_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [AlgaAutorligumuIzmaksa] ADD CONSTRAINT [FK_AlgaAutorligumuIzmaksa_AlgaAutorligumuIzmaksuSarakstsID] FOREIGN KEY ([AlgaAutorligumuIzmaksuSarakstsID]) REFERENCES [AlgaAutorligumuIzmaksuSaraksts] ([AlgaAutorligumuIzmaksuSarakstsID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [AlgaAutorligumuIzmaksa] ADD CONSTRAINT [FK_AlgaAutorligumuIzmaksa_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [AlgaAutorligumuSaraksts] ADD CONSTRAINT [FK_AlgaAutorligumuSaraksts_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [AlgaGramatina] ADD CONSTRAINT [FK_AlgaGramatina_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [AlgaNeapliekMin] ADD CONSTRAINT [FK_AlgaNeapliekMin_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        sqls &= "ALTER TABLE [AlgaVSAOIStatuss] ADD CONSTRAINT [FK_AlgaVSAOIStatuss_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [Avn] ADD CONSTRAINT [FK_Avn_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        ' Both the table [Darbatabelessaraksts] and its column [DarbatabelessarakstsID] differ in
        ' letter case from the CREATE spelling DarbaTabelesSaraksts. The statement relies on names
        ' matching regardless of case.
        sqls &= "ALTER TABLE [Darbatabele] ADD CONSTRAINT [FK_Darbatabele_DarbatabelessarakstsID] FOREIGN KEY ([DarbatabelessarakstsID]) REFERENCES [Darbatabelessaraksts] ([DarbatabelessarakstsID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [Darbatabele] ADD CONSTRAINT [FK_Darbatabele_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [EPastsZurnals] ADD CONSTRAINT [FK_EPastsZurnals_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        ' Every Hrono row must name an existing Personal row. A Personal row referenced by any
        ' document cannot be deleted.
        sqls &= "ALTER TABLE [Hrono] ADD CONSTRAINT [FK_Hrono_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        ' Hronokont lines depend on their Hrono row, so the lines have to be removed before the
        ' document can be deleted.
        sqls &= "ALTER TABLE [Hronokont] ADD CONSTRAINT [FK_Hronokont_HronoID] FOREIGN KEY ([HronoID]) REFERENCES [Hrono] ([HronoID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        ' KomSaimn.KSPersonalID is checked against Personal from here on.
        sqls &= "ALTER TABLE [KomSaimn] ADD CONSTRAINT [FK_KomSaimn_KSPersonalID] FOREIGN KEY ([KSPersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        sqls &= "ALTER TABLE [KomSaimnBerns] ADD CONSTRAINT [FK_KomSaimnBerns_KSBKomSaimnID] FOREIGN KEY ([KSBKomSaimnID]) REFERENCES [KomSaimn] ([KomSaimnID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        ' Log rows tie each entry to a Hrono row, so a document with log entries cannot be
        ' deleted.
        sqls &= "ALTER TABLE [Log] ADD CONSTRAINT [FK_Log_HronoID] FOREIGN KEY ([HronoID]) REFERENCES [Hrono] ([HronoID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        sqls &= "ALTER TABLE [Nealga] ADD CONSTRAINT [FK_Nealga_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        ' Each Parskchild row must name an existing Parsk row.
        sqls &= "ALTER TABLE [Parskchild] ADD CONSTRAINT [FK_Parskchild_ParskID] FOREIGN KEY ([ParskID]) REFERENCES [Parsk] ([ParskID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        sqls &= "ALTER TABLE [PersNotik] ADD CONSTRAINT [FK_PersNotik_PersonalID] FOREIGN KEY ([PersonalID]) REFERENCES [Personal] ([PersonalID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        ' PLakts and PLdati both hang under PLsaraksts.
        sqls &= "ALTER TABLE [PLakts] ADD CONSTRAINT [FK_PLakts_PLsarakstsID] FOREIGN KEY ([PLsarakstsID]) REFERENCES [PLsaraksts] ([PLsarakstsID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        sqls &= "ALTER TABLE [PLdati] ADD CONSTRAINT [FK_PLdati_PLsarakstsID] FOREIGN KEY ([PLsarakstsID]) REFERENCES [PLsaraksts] ([PLsarakstsID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        ' PLsaraksts hangs under PLgrupa. Removing a PLgrupa row therefore requires its PLsaraksts
        ' rows, and their PLakts and PLdati children, to be gone first.
        sqls &= "ALTER TABLE [PLsaraksts] ADD CONSTRAINT [FK_PLsaraksts_PLgrupaID] FOREIGN KEY ([PLgrupaID]) REFERENCES [PLgrupa] ([PLgrupaID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        ' PreceCena links to the numeric Prece.[ID], not to the text PreceID that other tables
        ' carry.
        sqls &= "ALTER TABLE [PreceCena] ADD CONSTRAINT [FK_PreceCena_PreceSarakstsID] FOREIGN KEY ([PreceSarakstsID]) REFERENCES [Prece] ([ID]) ON DELETE NO ACTION ON UPDATE NO ACTION; "

        ' PZrekviziti rows depend on their Hrono row, like Hronokont and Log.
        sqls &= "ALTER TABLE [PZrekviziti] ADD CONSTRAINT [FK_PZrekviziti_HronoID] FOREIGN KEY ([HronoID]) REFERENCES [Hrono] ([HronoID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        ' Rcp lines must name an existing RcpSaraksts row.
        sqls &= "ALTER TABLE [Rcp] ADD CONSTRAINT [FK_Rcp_RcpSarakstsID] FOREIGN KEY ([RcpSarakstsID]) REFERENCES [RcpSaraksts] ([RcpSarakstsID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        ' Both columns point into Hrono, so each Sasaite row joins two documents. Neither of them
        ' can be deleted while the link exists (NO ACTION).
        sqls &= "ALTER TABLE [Sasaite] ADD CONSTRAINT [FK_Sasaite_HronoIDD] FOREIGN KEY ([HronoIDD]) REFERENCES [Hrono] ([HronoID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"

        sqls &= "ALTER TABLE [Sasaite] ADD CONSTRAINT [FK_Sasaite_HronoIDK] FOREIGN KEY ([HronoIDK]) REFERENCES [Hrono] ([HronoID]) ON DELETE NO ACTION ON UPDATE NO ACTION;"


        ' Returns the relations text; UpdateVDBwRelax runs it.
        Return sqls
    End Function


    ''' <summary>
    ''' Copies every user table from the Access file into an existing VistaDB file that already has
    ''' the matching tables. Each table opens its own connections, so the Access connection here is
    ''' closed before copying starts.
    ''' </summary>
    Friend Shared Function ExportAllTablesFromAccessToVistaDB(ByVal accessDbPath As String, ByVal vistaDbPath As String) As Boolean
        ' Only listing the tables and driving the loop can end in this Catch. Failures inside the
        ' per-table calls are handled there and never reach it.
        Try
            ' The names are collected first, so the Access connection below can close before any
            ' table is copied.
            Dim tableNames As New List(Of String)()

            ' Savienojam ar Access datubāzi
            Dim accessConnectionString = $"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={accessDbPath};Jet OLEDB:Database Password={Parole};"
            Using accessConnection As New OleDbConnection(accessConnectionString)
                ' The Microsoft.Jet.OLEDB.4.0 provider is available only to 32-bit processes. In a
                ' 64-bit process this Open throws and the method returns False.
                accessConnection.Open()

                ' Iegūstam visus tabulu nosaukumus
                Dim tableSchema As DataTable = accessConnection.GetSchema("Tables")
                ' GetSchema("Tables") also lists entries such as views and system tables under
                ' other TABLE_TYPE values. The check on TABLE_TYPE below keeps only the plain
                ' ones.
                For Each row As DataRow In tableSchema.Rows
                    ' Only user tables are copied. Entries whose TABLE_TYPE is anything other than
                    ' "TABLE" are left out.
                    If row("TABLE_TYPE").ToString = "TABLE" Then
                        ' TABLE_NAME is kept exactly as Access reports it. It is later used in the
                        ' SELECT and as the input to the table name mapping.
                        tableNames.Add(row("TABLE_NAME").ToString())
                    End If
                Next
            End Using

            ' Eksportējam datus no katras tabulas uz VistaDB
            For Each tabName As String In tableNames
                ' This table is never imported. The comparison is exact, so only this spelling is
                ' skipped here.
                If tabName = "PayCode" Then Continue For
                ' Each table is copied through its own pair of connections opened inside the call,
                ' so one failed table does not affect the connections used for the next.
                ExportDataFromAccessToVistaDB(accessDbPath, vistaDbPath, tabName)
                ' Lets the message loop process pending window messages between tables. Any user
                ' input queued meanwhile runs before the next table is copied.
                Application.DoEvents()
            Next

            ' A table that fails inside ExportDataFromAccessToVistaDB is logged there and returns
            ' a text result that is ignored here. The loop continues and this method still returns
            ' True; False means only that listing tables or opening Access failed.
            Return True
        Catch ex As Exception
            ' The report carries only the method label; the two file paths are not logged.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "ExportAllTablesFromAccessToVistaDB", Zalktis_Ex.Logs.Channels.FileDbPaz)

            ' False here means that listing or opening the Access file failed, before or during
            ' the loop itself.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Copies one Access table into the VistaDB file and returns the target table name. Failures
    ''' return "CANNOT " followed by the VistaDB path. The Access and VistaDB connections are opened
    ''' anew on every call.
    ''' </summary>
    Friend Shared Function ExportDataFromAccessToVistaDB(ByVal accessDbPath As String, ByVal vistaDbPath As String, ByVal sourceTableName As String) As String
        ' The Try wraps every step, so any failure returns the "CANNOT" text instead of a table
        ' name.
        Try
            ' Returns without importing anything. The caller gets "PayCode" back instead of a
            ' mapped table name.
            If sourceTableName = "Paycode" Then
                ' The comparison is ordinal, so only the exact spelling "Paycode" returns here.
                ' Other spellings go on to be imported.
                Return "PayCode"
            End If


            ' ReplaceFullString maps only exact whole names. "Nauda" becomes "Currency", and
            ' "Naudaskurss" is left alone by this call and mapped by the next one. Reads still use
            ' sourceTableName; only the VistaDB side uses the mapped name.
            Dim currencyTable = ReplaceFullString(sourceTableName, "Nauda", "Currency")

            ' "Naudaskurss" passes the first call unchanged and becomes "CurrencyRate" here. A
            ' name already changed to "Currency" no longer equals "Naudaskurss" and stays as it
            ' is.
            currencyTable = ReplaceFullString(currencyTable, "Naudaskurss", "CurrencyRate")
            ' "Parskats" passes the first two calls unchanged and becomes "Parsk" here. Any other
            ' name reaches the VistaDB side unchanged.
            currencyTable = ReplaceFullString(currencyTable, "Parskats", "Parsk")

            ' Savienojam ar Access datubāzi
            Dim accessConnectionString = $"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={accessDbPath} ;Jet OLEDB:Database Password={Parole};"
            ' The Access connection is opened anew on every call; nothing is shared with
            ' ExportAllTablesFromAccessToVistaDB.
            Using accessConnection As New OleDbConnection(accessConnectionString)
                accessConnection.Open()

                ' Savienojam ar VistaDB datubāzi
                Dim vistaDbConnectionString = $"Data Source={vistaDbPath}; PASSWORD = YOUR_DB_PASSWORD; Open Mode=SingleProcessReadWrite;"
                ' SingleProcessReadWrite, unlike the exclusive mode used when creating files.
                ' Other connections from this process can stay open during the import.
                Using vistaDbConnection As New VistaDBConnection(vistaDbConnectionString)
                    ' Opening fails if another process holds the VistaDB file, and the table then
                    ' returns the "CANNOT" text.
                    vistaDbConnection.Open()

                    'IDENTITY_INSERT=ON Nodrošina iekļaujot paša datubāzes ID, nevis ielādējot jaunu ID
                    Using enableIdentityInsertCommand As New VistaDBCommand($"SET IDENTITY_INSERT {currencyTable} ON", vistaDbConnection)
                        ' With IDENTITY_INSERT on, the Access ID values are written as they are.
                        ' This keeps the parent-child ID links between imported tables pointing at
                        ' the same rows.
                        enableIdentityInsertCommand.ExecuteNonQuery()
                    End Using
                    ' The column order of SELECT * fixes the order of columnNames and of the
                    ' values in each INSERT, so the two lists stay aligned by index.
                    Dim selectQuery = $"SELECT * FROM {sourceTableName}"
                    Using selectCommand As New OleDbCommand(selectQuery, accessConnection)
                        Using reader As OleDbDataReader = selectCommand.ExecuteReader()
                            Using cmdVistaDB As New VistaDBCommand
                                cmdVistaDB.Connection = vistaDbConnection
                                ' The column list is built once per table, before any row is read,
                                ' and reused for every INSERT.
                                Dim columnNames As List(Of String) = New List(Of String)()
                                Dim columnName As String
                                ' The loop runs over every Access column, so each one must map to
                                ' an existing column of the target table.
                                For i As Integer = 0 To reader.FieldCount - 1
                                    ' Iegūstam kolonnas vārdu
                                    columnName = reader.GetName(i)
                                    ' Replace works on substrings and is case-sensitive, so any
                                    ' column whose name merely contains one of these fragments is
                                    ' rewritten too. For example, a column "KeyCode" would become
                                    ' "KeyyCode" and "Key" becomes "Keyy", which is how the Access
                                    ' key/value columns land in [Atslega].[Keyy] and [Valuee]. The
                                    ' target table must have every resulting name, or the first
                                    ' INSERT for this table fails.
                                    columnName = columnName.Replace("Key", "Keyy").Replace("Value", "Valuee").Replace("GlobalID", "AtslegaID").
                                                            Replace("SummaLVL", "SummaBIL").
                                                            Replace("ValutaID", "CurrencyID").
                                                            Replace("SasummaLVL", "SasummaBIL").
                                                            Replace("Parskatchild", "Parskchild")

                                    ' The check is on the Access name, not the mapped name
                                    ' "CurrencyRate".
                                    If sourceTableName = "Naudaskurss" Then
                                        ' For example, an Access column Valutaskods becomes
                                        ' CurrencyCode only when copying Naudaskurss. In any other
                                        ' table it keeps its name.
                                        columnName = columnName.Replace("Valutaskods", "CurrencyCode")
                                    End If
                                    ' Pievienojam kolonnas vārdu sarakstam
                                    columnNames.Add(columnName)
                                Next

                                ' Iterē caur ierakstiem un ievieto datus VistaDB datubāzē
                                While reader.Read()
                                    ' One INSERT is built and run per Access row, with no
                                    ' transaction. If a row fails, the rows already copied stay in
                                    ' the target table and the rest of this table is skipped.
                                    Dim insertQuery As String = $"INSERT INTO {currencyTable} ("
                                    ' Pievienojam visas kolonnas
                                    insertQuery &= String.Join(", ", columnNames)
                                    ' The column list is the same for every row; only the VALUES
                                    ' part differs.
                                    insertQuery &= ") VALUES ("
                                    ' Pievienojam vērtības visām kolonnām
                                    For i As Integer = 0 To reader.FieldCount - 1
                                        ' Every value, whatever its type, is sent as a quoted text
                                        ' literal. ToString formats dates and decimals with the
                                        ' current culture, DBNull becomes '', and an apostrophe is
                                        ' doubled, so it's becomes 'it''s'.
                                        insertQuery &= $"'{reader(i).ToString.Replace("'", "''")}'"

                                        ' Pievienojam komatu, ja tā nav pēdējā kolonna
                                        If i < reader.FieldCount - 1 Then
                                            ' A separator goes between values but not after the
                                            ' last. For example, three columns give 'a', 'b', 'c'.
                                            insertQuery &= ", "
                                        End If
                                    Next
                                    ' The closing parenthesis completes one INSERT statement for
                                    ' the current row.
                                    insertQuery &= ")"

                                    ' Izpildām ievietošanas vaicājumu VistaDB datubāzē
                                    cmdVistaDB.CommandText = insertQuery
                                    ' Each row runs as its own statement. An Access table with
                                    ' 1000 rows means 1000 separate executions against the VistaDB
                                    ' file.
                                    cmdVistaDB.ExecuteNonQuery()

                                End While
                            End Using
                        End Using
                    End Using

                    ' Turns generated identities back on for this table. On the exception path
                    ' this statement is not reached.
                    Using enableIdentityInsertCommand As New VistaDBCommand($"SET IDENTITY_INSERT {currencyTable} OFF", vistaDbConnection)
                        ' Switching identity insert off again lets later inserts into this table
                        ' get generated IDs that continue after the imported ones.
                        enableIdentityInsertCommand.ExecuteNonQuery()
                    End Using
                    ' The VistaDB connection is closed explicitly here, and then disposed by its
                    ' Using block.
                    vistaDbConnection.Close()
                End Using
                ' The Access connection is closed after the VistaDB side, matching the nesting of
                ' the two Using blocks.
                accessConnection.Close()
            End Using
            ' The mapped name is returned, for example "Currency" for an Access table named
            ' "Nauda".
            Return currencyTable
        Catch ex As Exception
            ' Despite the "currencyTable:" label, the report carries the VistaDB path; the table
            ' name does not appear in it.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "ExportDataFromAccessToVistaDB;currencyTable:" & vistaDbPath, Zalktis_Ex.Logs.Channels.FileDbPaz)
            ' For example, a failure with the path C:\Data\a.vdb returns "CANNOT C:\Data\a.vdb".
            Return "CANNOT " & vistaDbPath
        End Try
    End Function
    ''' <summary>
    ''' The input must not be Nothing, because the Equals call on it then throws a
    ''' NullReferenceException.
    ''' </summary>
    Public Shared Function ReplaceFullString(ByVal input As String, ByVal oldValue As String, ByVal newValue As String) As String
        ' Ordinal comparison of the whole string, so "nauda" or "Naudas" are returned unchanged.
        If input.Equals(oldValue, StringComparison.Ordinal) Then
            ' Returns the replacement only for an exact whole-string match.
            Return newValue
        Else
            ' Any other input comes back unchanged, including a name that only contains oldValue.
            Return input
        End If
    End Function

    ''' <summary>
    ''' Writes the stored file for fileName to the temp folder and returns that path. The name
    ''' always gets a timestamp and ".xls" appended, whatever the content is.
    ''' </summary>
    Public Shared Function GetFileFromVistaDBCode(ByVal fileName As String) As String
        ' Apostrophes are removed before the lookup as well, so a name stored with an apostrophe
        ' is never found.
        fileName = fileName.Replace("'", "")
        ' These lines, including the apostrophe removal above, run before the Try. A Nothing
        ' fileName, or a name with characters not allowed in a path, throws straight to the
        ' caller.
        Dim tempDirectory As String = Path.GetTempPath()
        ' hh is the 12-hour clock, so 02:05:09 and 14:05:09 both add 020509. Two calls twelve
        ' hours apart on the same day with the same name produce the same path.
        Dim outputPath As String = Path.Combine(tempDirectory, fileName & Now.ToString("yyyyMMddhhmmss") & ".xls")


        ' Only the database read and the file write are guarded. The output path already exists in
        ' memory and is returned either way.
        Try
            ' Iegūstam faila saturu no datubāzes
            Dim sql As String = "SELECT FileContent FROM Files WHERE FileName=@FileName"


            ' The file is read from the database behind ConnectienStringForCode, never from the
            ' developer connection string.
            Using connection As New VistaDBConnection(ConnectienStringForCode)
                Using command As New VistaDBCommand(sql, connection)
                    ' The lookup uses the name after apostrophe removal, so it matches only a row
                    ' stored under that exact text.
                    command.Parameters.AddWithValue("@FileName", fileName)

                    ' The connection opens after the parameter is added and before the query runs.
                    connection.Open()
                    ' ExecuteScalar returns Nothing when no row has this name. WriteAllBytes then
                    ' throws, the error is logged, and outputPath is still returned even though no
                    ' file was written.
                    Dim fileContent() As Byte = command.ExecuteScalar

                    ' Saglabā failu uz temporālās direktorijas
                    File.WriteAllBytes(outputPath, fileContent)
                End Using
            End Using



        Catch ex As Exception
            ' The label is built from the declaring type's name by reflection, giving "Zalktis_ZDB
            ' GetFileFromVistaDBCode".
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, MethodBase.GetCurrentMethod.DeclaringType.Name & " GetFileFromVistaDBCode", Zalktis_Ex.Logs.Channels.FileDbPaz)


        End Try

        ' The path is returned on success and on failure alike. Check that the file exists before
        ' using it.
        Return outputPath
    End Function

    ''' <summary>
    ''' Stores a file's bytes under FileName in the Files table. The whole file is read into memory
    ''' first, and each call adds a new row; an existing name is not replaced.
    ''' </summary>
    Public Shared Function SaveFileToVistaDBCode(ByVal FileName As String, ByVal filePath As String, ByVal DeveloperMode As Boolean) As Boolean

        ' Reading the source file and the insert share this Try, so a missing source file and a
        ' database error are logged the same way.
        Try

            ' Nolasa faila saturu kā baitu masīvu
            Dim fileContent() As Byte = System.IO.File.ReadAllBytes(filePath)

            ' Ievieto datus tabulā
            Dim sql As String = "INSERT INTO [Files] ([FileName], [FileContent]) VALUES (@FileName, @FileContent)"

            ' The connection string is picked before any database work starts.
            Dim connestionString As String
            ' DeveloperMode only switches which support database receives the file.
            If DeveloperMode = True Then
                ' DeveloperMode True writes to the database behind
                ' ConnectienStringForCodeOnlyForDeveloping, which GetFileFromVistaDBCode never
                ' reads.
                connestionString = ConnectienStringForCodeOnlyForDeveloping
            Else
                ' The normal path writes to ConnectienStringForCode, the same database that
                ' GetFileFromVistaDBCode reads from.
                connestionString = ConnectienStringForCode
            End If


            ' One connection per call; it is disposed when the block ends.
            Using connection As New VistaDBConnection(connestionString)
                Using command As New VistaDBCommand(sql, connection)
                    ' The name is stored exactly as passed, apostrophes included.
                    ' GetFileFromVistaDBCode strips apostrophes before its lookup.
                    command.Parameters.AddWithValue("@FileName", FileName)
                    ' The byte array is bound as the value of @FileContent, so binary content goes
                    ' in without any text escaping.
                    command.Parameters.AddWithValue("@FileContent", fileContent)

                    ' The connection opens only after both parameters are bound.
                    connection.Open()
                    ' One row is inserted per call; the same name can appear in several rows.
                    command.ExecuteNonQuery()

                End Using

            End Using

        Catch ex As Exception
            ' The report carries only the label, not the file name or the path.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "SaveFileToVistaDBCode", Zalktis_Ex.Logs.Channels.FileDbPaz)

        End Try

    End Function

    ''' <summary>
    ''' Adds a key-value row to KeyPairs. A key containing an apostrophe is refused before any
    ''' database access.
    ''' </summary>
    Public Shared Function SetValueToAtslegaCode(ByVal Atslega As String, ByVal Values As String) As Boolean
        ' This check runs before the Try. A Nothing key throws a NullReferenceException to the
        ' caller instead of returning False.
        If Atslega.Contains("'") = True Then Return False
        ' Keys are stored lowercased. GetValueAtAtslegaCode lowercases too, so lookups ignore the
        ' letter case the caller used.
        Atslega = Atslega.ToLower
        Try
            ' Always inserts; setting an existing key again adds a second row.
            ' GetValueAtAtslegaCode then returns the value from whichever row comes first.
            Dim Sql As String = "INSERT INTO [KeyPairs] ([Atslega], [Values]) VALUES (@Atslega, @Values)"

            ' Writes always go through ConnectienStringForCode, the same database that
            ' GetValueAtAtslegaCode reads.
            Using connection As New VistaDBConnection(ConnectienStringForCode)
                Using command As New VistaDBCommand(Sql, connection)
                    ' The lowercased key is bound as a parameter, so the value needs no quoting of
                    ' its own.
                    command.Parameters.AddWithValue("@Atslega", Atslega)
                    ' Values is stored as given, without any case change.
                    command.Parameters.AddWithValue("@Values", Values)

                    ' The connection opens after both parameters are set.
                    connection.Open()
                    ' One insert per call, with no check for an existing row under the same key.
                    command.ExecuteNonQuery()
                    ' Returning inside the Using blocks still disposes the command and the
                    ' connection.
                    Return True
                End Using
            End Using

        Catch ex As Exception
            ' The report includes both the key and the full value text, so whatever was being
            ' stored shows up in the log and the dialog.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "SetValueToAtslega;Atslega:" & Atslega & ";Values:" & Values, Zalktis_Ex.Logs.Channels.FileDbPaz)
            ' False is returned only after the exception has been logged.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the value for a key from KeyPairs, or "" for an apostrophe in the key, a missing key
    ''' or any error.
    ''' </summary>
    Public Shared Function GetValueAtAtslegaCode(ByVal Atslega As String) As String
        ' Assigning to the function name sets the default result, so any path that leaves without
        ' another assignment returns "".
        GetValueAtAtslegaCode = ""

        ' As in SetValueToAtslegaCode, a Nothing key throws here, before the Try, to the caller.
        If Atslega.Contains("'") = True Then Return ""


        ' ToLower uses the current culture, the same as in SetValueToAtslegaCode. A key stored and
        ' read under different cultures may not match; under a Turkish culture, for example, "ID"
        ' lowercases to a dotless form.
        Atslega = Atslega.ToLower

        ' Everything after the key checks is guarded, so any database error ends as "" plus a log
        ' record.
        Try
            ' The table is written [Keypairs] here and [KeyPairs] in SetValueToAtslegaCode. Both
            ' statements must resolve to the same table.
            Dim sql As String = "SELECT [Values] FROM [Keypairs] WHERE [Atslega] = @Atslega"


            ' Reads through Globals.ConnectienStringForCode and never the developer connection
            ' string. Values saved with DeveloperMode True are read back only if both strings
            ' point at the same file.
            Using connection As New VistaDBConnection(Globals.ConnectienStringForCode)
                ' The command starts with empty text; the SQL and the parameter are set after the
                ' connection opens.
                Using command As New VistaDBCommand("", connection)
                    ' The open comes before the command text is set. A failed open therefore skips
                    ' the query and goes to the Catch.
                    connection.Open()
                    ' The query text is set only after the connection is open.
                    command.CommandText = sql
                    ' The parameter is the lowercased key, matching how SetValueToAtslegaCode
                    ' stores keys.
                    command.Parameters.AddWithValue("@Atslega", Atslega)
                    ' When the key is missing, ExecuteScalar returns Nothing and ToString throws.
                    ' The catch then logs it and the method returns "", so a missing key and a
                    ' failed read look the same to the caller, and both leave a log record.
                    GetValueAtAtslegaCode = command.ExecuteScalar.ToString
                    ' The Using blocks still dispose the command and the connection after this
                    ' Return.
                    Return GetValueAtAtslegaCode
                End Using
            End Using
        Catch ex As Exception
            ' The report includes the lowercased key, so a missing key shows up in the log under
            ' the spelling actually searched.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "GetValueatAtslega;Atslega:" & Atslega, Zalktis_Ex.Logs.Channels.FileDbPaz)

        End Try


        ' Reached only after the Catch. The ExecuteScalar assignment never completed, so the
        ' default "" is returned.
        Return GetValueAtAtslegaCode
    End Function


End Class
