Imports Zalktis
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports MimeKit
Imports MailKit.Security
Imports System.Security.Authentication
Imports System.Net
Imports System.Net.Mail


Namespace Zalktis_Citi
    ''' <summary>
    ''' Pairs an integer ID and an optional text ID with a display name, so the objects can go
    ''' straight into a ComboBox. The shared helpers below select and read items by either ID, and
    ''' they assume every item in the box is one of these.
    ''' </summary>
    Friend Class ComboIeraksts

        ''' <summary>
        ''' Backing store for ItemData. The empty constructor sets it to 0.
        ''' </summary>
        Private iID As Integer
        Private sName As String
        ''' <summary>
        ''' Backing store for alternatīvsID. The constructors without that argument set it to ""
        ''' rather than leaving it Nothing, so the comparisons and reads below never meet a null.
        ''' </summary>
        Private sAlternatīvsID As String

        ''' <summary>
        ''' Builds an item with an empty name, ID 0 and an empty alternative ID.
        ''' </summary>
        Sub New()
            sName = ""
            iID = 0
            sAlternatīvsID = ""
        End Sub

        Sub New(ID As Integer, Name As String)
            iID = ID
            sName = Name
            sAlternatīvsID = ""
        End Sub
        ''' <summary>
        ''' Use this form when items must be found by a text key through SetComboAlternatīvsID or
        ''' read back with IegūtComboAlternatīvsID.
        ''' </summary>
        Sub New(ID As Integer, Name As String, AlternatīvsID As String)
            iID = ID
            sName = Name
            sAlternatīvsID = AlternatīvsID
        End Sub

        Public Property Name As String
            Get
                Name = sName
            End Get
            Set(Atgriež As String)
                sName = Atgriež
            End Set
        End Property

        ''' <summary>
        ''' Exposes the integer ID as ItemData. SetComboIerakstsID and IegūtComboIerakstsID both go
        ''' through this property.
        ''' </summary>
        Public Property ItemData As Integer
            Get
                ItemData = iID
            End Get
            Set(Atgriež As Integer)
                iID = Atgriež
            End Set
        End Property

        Public Property alternatīvsID As String
            Get
                alternatīvsID = sAlternatīvsID
            End Get
            Set(Atgriež As String)
                sAlternatīvsID = Atgriež
            End Set
        End Property

        ''' <summary>
        ''' The ComboBox shows an item by calling ToString, so the display text is the Name, and an
        ''' item with an empty name shows as a blank row.
        ''' </summary>
        Public Overrides Function ToString() As String
            ToString = sName
        End Function

        ''' <summary>
        ''' Walks the items in order, counting their index, and selects the first one whose ItemData
        ''' equals the ID. With items 5, 8, 8 and ID 8 it selects index 1. When nothing matches, the
        ''' function ends without a Return, yields False and leaves the current selection as it was.
        ''' Every item must be a ComboIeraksts, because the loop casts each one.
        ''' </summary>
        Public Shared Function SetComboIerakstsID(ComboBoks As ComboBox, IerakstsID As Integer) As Boolean
            Dim nr As Integer
            Dim AktīvaisIeraksts As ComboIeraksts
            For Each AktīvaisIeraksts In ComboBoks.Items
                If AktīvaisIeraksts.ItemData = IerakstsID Then
                    ' Setting SelectedIndex raises the box's selection-change events before True
                    ' is returned.
                    ComboBoks.SelectedIndex = nr
                    Return True
                End If
                nr = nr + 1
            Next

        End Function
        ''' <summary>
        ''' Does the same search on the text ID. Searching for "" matches the first item built
        ''' without an alternative ID, since those items hold "".
        ''' </summary>
        Public Shared Function SetComboAlternatīvsID(ComboBoks As ComboBox, AlternatīvsID As String) As Boolean
            Dim nr As Integer
            Dim AktīvaisIeraksts As ComboIeraksts
            For Each AktīvaisIeraksts In ComboBoks.Items
                If AktīvaisIeraksts.alternatīvsID = AlternatīvsID Then
                    ComboBoks.SelectedIndex = nr
                    Return True
                End If
                nr = nr + 1
            Next

        End Function

        ''' <summary>
        ''' Returns -1 when nothing is selected, so an item whose own ID is -1 cannot be told apart
        ''' from no selection.
        ''' </summary>
        Public Shared Function IegūtComboIerakstsID(ComboBoks As ComboBox) As Integer
            If ComboBoks.SelectedIndex = -1 Then
                Return -1
            End If
            Dim tempIerakts As ComboIeraksts
            tempIerakts = ComboBoks.Items(ComboBoks.SelectedIndex)
            Return tempIerakts.ItemData
        End Function
        ''' <summary>
        ''' Returns "" when nothing is selected, which is the same value an item without an
        ''' alternative ID gives.
        ''' </summary>
        Public Shared Function IegūtComboAlternatīvsID(ComboBoks As ComboBox) As String
            If ComboBoks.SelectedIndex = -1 Then
                Return ""
            End If
            Dim tempIerakts As ComboIeraksts
            tempIerakts = ComboBoks.Items(ComboBoks.SelectedIndex)
            Return tempIerakts.alternatīvsID
        End Function

    End Class

End Namespace

Namespace Zalktis_Citi
    ''' <summary>
    ''' Holds hashing helpers: hex digests for general use and a salted PBKDF2 format for passwords.
    ''' CheckPasswordHash also accepts unsalted SHA-256 strings.
    ''' </summary>
    Friend Class SHA

        ''' <summary>
        ''' Hashes the UTF-8 bytes, so "ā" contributes two bytes. Each of the 32 hash bytes is
        ''' written as two uppercase hex digits, giving a 64-character string.
        ''' </summary>
        Public Shared Function GenerateSHA256String(ByVal inputString As String) As String
            Dim hasher256 As SHA256 = SHA256.Create()
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(inputString)
            Dim hash As Byte() = hasher256.ComputeHash(bytes)

            Dim builder As New StringBuilder()
            For i As Integer = 0 To hash.Length - 1
                builder.Append(hash(i).ToString("X2"))
            Next

            Return builder.ToString()
        End Function
        ' A password is kept as a salted PBKDF2 hash: "PBKDF2$salt$hash" in Base64.
        Public Shared Function GeneratePasswordHash(ByVal parole As String) As String
            ' salt(15) declares 16 bytes, filled fresh on every call, so hashing the same password
            ' twice gives different strings. The salt's Base64 form is 24 characters.
            Dim salt(15) As Byte
            Using rng As New RNGCryptoServiceProvider()
                rng.GetBytes(salt)
            End Using
            ' Base64 never contains "$", so the separators split the stored string into exactly
            ' three parts, which CheckPasswordHash reads back by position.
            Return "PBKDF2$" & Convert.ToBase64String(salt) & "$" & PBKDF2(parole, salt)
        End Function
        ' A hash stored before salting is the plain SHA-256 of the password.
        Public Shared Function CheckPasswordHash(ByVal parole As String, ByVal hash As String) As Boolean
            ' Any string without the prefix, including Nothing, is treated as the unsalted format
            ' and compared with the hex SHA-256 of the password.
            If hash Is Nothing OrElse Not hash.StartsWith("PBKDF2$") Then Return hash = GenerateSHA256String(parole)
            Dim daļas As String() = hash.Split("$"c)
            ' Part 1 is the salt and part 2 the stored hash. Re-deriving with the same salt,
            ' iteration count and length must reproduce the same Base64 text for a match.
            Return PBKDF2(parole, Convert.FromBase64String(daļas(1))) = daļas(2)
        End Function
        ''' <summary>
        ''' Derives 32 bytes with 100000 iterations of HMAC-SHA256 and returns them as 44 Base64
        ''' characters. Changing the iteration count or the length would make every stored salted
        ''' hash fail to verify.
        ''' </summary>
        Private Shared Function PBKDF2(ByVal parole As String, ByVal salt As Byte()) As String
            Using kdf As New Rfc2898DeriveBytes(parole, salt, 100000, HashAlgorithmName.SHA256)
                Return Convert.ToBase64String(kdf.GetBytes(32))
            End Using
        End Function
        ''' <summary>
        ''' Works like GenerateSHA256String but with a 64-byte digest, so the result has 128 hex
        ''' characters.
        ''' </summary>
        Public Shared Function GenerateSHA512String(ByVal inputString As String) As String
            Dim hasher512 As SHA512 = SHA512.Create()
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(inputString)
            Dim hash As Byte() = hasher512.ComputeHash(bytes)

            Dim builder As New StringBuilder()
            For i As Integer = 0 To hash.Length - 1
                builder.Append(hash(i).ToString("X2"))
            Next

            Return builder.ToString()
        End Function

    End Class

End Namespace

Namespace Zalktis_Citi
    ''' <summary>
    ''' Sends mail to up to two recipients with up to two file attachments, taking the server
    ''' settings from stored key values chosen by a number.
    ''' </summary>
    Class EMailSystem

        ''' <summary>
        ''' SMTPServerNr picks which six setting keys are read: 9997 and 9998 read the general mail
        ''' keys, 9999 the "Lic-" keys and 1000 the "frmoptio-" keys. Any other number leaves the
        ''' empty defaults and port 0. The function returns True after sending and False after
        ''' logging any exception.
        ''' </summary>
        Shared Function SendEmailWithAttachments(ByVal SMTPServerNr As Integer, ByVal ToEMailAdress1 As String,
                                                    ByVal ToEmailAdressTitle1 As String, ByVal ToEMailAdress2 As String,
                                                    ByVal ToEmailAdressTitle2 As String, ByVal Subject As String,
                                                    ByVal EMailBodyText As String,
                                                     ByVal EMailAttachment1 As String, ByVal EMailAttachment2 As String) As Boolean

            Dim FromEmailAdress As String = ""
            Dim ReplyToEmailAdress As String = ""
            Dim FromEMailPerson As String = ""
            Dim SMTPServer As String = ""
            Dim EMailPort As Integer = 0
            Dim EMailFromUserName As String = ""
            Dim EMailFromUserPass As String = ""
            ' Stays Auto, which lets MailKit decide on TLS from the port, unless the stored SSL
            ' flag is anything other than 1.
            Dim SMTPSecurity As SecureSocketOptions = SecureSocketOptions.Auto
            Try
                Dim aizvietojums() As String
                If SMTPServerNr = 9997 Then
                    ' The results are read by position, so the key order here fixes which index
                    ' holds the address, server, port, password, SSL flag and user name.
                    aizvietojums = Zalktis_DB.DatuIegūšana.GetMultiKeyValues({"Epasts-Adrese", "Epasts-ServeraAdrese", "Epasts-ServeraPorts", "Epasts-lietotajaparole", "Epasts-Enable-SSL", "Epasts-lietotajvards"})
                    FromEmailAdress = aizvietojums(0)
                    ' ReplyToEmailAdress is used further down only as the display name of the From
                    ' mailbox, so for this number the name shown is the address itself.
                    ReplyToEmailAdress = aizvietojums(0)
                    SMTPServer = aizvietojums(1)
                    EMailPort = Zalktis_Library.Conversions.Val(aizvietojums(2))
                    EMailFromUserPass = aizvietojums(3)
                    If Zalktis_Library.Conversions.Val(aizvietojums(4)) <> 1 Then
                        SMTPSecurity = SecureSocketOptions.None
                    End If
                    EMailFromUserName = aizvietojums(5)
                End If
                If SMTPServerNr = 9998 Then
                    aizvietojums = Zalktis_DB.DatuIegūšana.GetMultiKeyValues({"Epasts-Adrese", "Epasts-ServeraAdrese", "Epasts-ServeraPorts", "Epasts-lietotajaparole", "Epasts-Enable-SSL", "Epasts-lietotajvards"})
                    FromEmailAdress = aizvietojums(0)
                    ' Empty here, so the From mailbox carries no display name.
                    ReplyToEmailAdress = ""
                    SMTPServer = aizvietojums(1)
                    EMailPort = Zalktis_Library.Conversions.Val(aizvietojums(2))
                    EMailFromUserPass = aizvietojums(3)
                    If Zalktis_Library.Conversions.Val(aizvietojums(4)) <> 1 Then
                        SMTPSecurity = SecureSocketOptions.None
                    End If
                    EMailFromUserName = aizvietojums(5)
                End If
                If SMTPServerNr = 9999 Then
                    aizvietojums = Zalktis_DB.DatuIegūšana.GetMultiKeyValues({"Lic-Epasts-Adrese", "Lic-Epasts-ServeraAdrese", "Lic-Epasts-ServeraPorts", "Lic-Epasts-lietotajaparole", "Lic-Epasts-Enable-SSL", "Lic-Epasts-lietotajvards"})
                    FromEmailAdress = aizvietojums(0)
                    ReplyToEmailAdress = "SIA Bribezo Programmas"
                    SMTPServer = aizvietojums(1)
                    EMailPort = Zalktis_Library.Conversions.Val(aizvietojums(2))
                    EMailFromUserPass = aizvietojums(3)
                    If Zalktis_Library.Conversions.Val(aizvietojums(4)) <> 1 Then
                        SMTPSecurity = SecureSocketOptions.None
                    End If
                    EMailFromUserName = aizvietojums(5)
                End If
                If SMTPServerNr = 1000 Then
                    aizvietojums = Zalktis_DB.DatuIegūšana.GetMultiKeyValues({"frmoptio-Epasts-Adrese", "frmoptio-Epasts-ServeraAdrese", "frmoptio-Epasts-ServeraPorts", "frmoptio-Epasts-lietotajaparole", "frmoptio-Epasts-Enable-SSL", "frmoptio-Epasts-lietotajvards"})
                    FromEmailAdress = aizvietojums(0)
                    ReplyToEmailAdress = ""
                    SMTPServer = aizvietojums(1)
                    EMailPort = Zalktis_Library.Conversions.Val(aizvietojums(2))
                    EMailFromUserPass = aizvietojums(3)
                    If Zalktis_Library.Conversions.Val(aizvietojums(4)) <> 1 Then
                        SMTPSecurity = SecureSocketOptions.None
                    End If
                    EMailFromUserName = aizvietojums(5)
                End If

                ' Port 25 goes through System.Net.Mail. Every other port, including 0 from an
                ' unknown server number, goes through MailKit.
                If EMailPort <> 25 Then
                    Using smtp As New MailKit.Net.Smtp.SmtpClient()
                        Dim message As New MimeMessage()
                        message.From.Add(New MailboxAddress(ReplyToEmailAdress, FromEmailAdress))
                        message.To.Add(New MailboxAddress(ToEmailAdressTitle1, ToEMailAdress1))
                        ' The second recipient is added only when Dažādi.DerigaEAdrese accepts it,
                        ' so an empty second address is skipped.
                        If Dažādi.DerigaEAdrese(ToEMailAdress2) Then
                            message.To.Add(New MailboxAddress(ToEmailAdressTitle2, ToEMailAdress2))
                        End If
                        message.Subject = Subject
                        Dim bodyBuilder As New BodyBuilder()
                        bodyBuilder.TextBody = EMailBodyText
                        ' Setting both bodies to the same text gives a multipart/alternative
                        ' message with a plain part and an HTML part.
                        bodyBuilder.HtmlBody = EMailBodyText
                        ' Attachments are file paths and an empty string means none. A path that
                        ' cannot be read raises an exception that ends in the Catch.
                        If EMailAttachment1 <> "" Then
                            bodyBuilder.Attachments.Add(EMailAttachment1) ' Pievienojam failu pievienoto failu
                        End If
                        If EMailAttachment2 <> "" Then
                            bodyBuilder.Attachments.Add(EMailAttachment2) ' Pievienojam failu pievienoto failu
                        End If
                        message.Body = bodyBuilder.ToMessageBody()
                        smtp.CheckCertificateRevocation = False
                        smtp.SslProtocols = SslProtocols.Tls13 Or SslProtocols.Tls12 Or SslProtocols.Tls11 Or SslProtocols.Tls Or SslProtocols.Ssl3
                        ' Connect must come before Authenticate and Send. Disconnect(True) ends
                        ' the session cleanly before the Using block disposes the client.
                        smtp.Connect(SMTPServer, EMailPort, SMTPSecurity)
                        smtp.Authenticate(EMailFromUserName, EMailFromUserPass)
                        smtp.Send(message)
                        smtp.Disconnect(True)
                    End Using
                Else
                    Using Epasts As New System.Net.Mail.MailMessage(FromEmailAdress, ToEMailAdress1)
                        Using SmtpClient As New System.Net.Mail.SmtpClient()
                        If Dažādi.DerigaEAdrese(ToEMailAdress2) Then
                            Epasts.To.Add(ToEMailAdress2)
                        End If
                        Epasts.Subject = Subject
                        ' Here the body is always sent as HTML only, with no plain-text part,
                        ' unlike the MailKit branch.
                        Epasts.IsBodyHtml = True
                        Epasts.Body = EMailBodyText
                        ' Asks the server for a delivery status notice only when delivery fails.
                        Epasts.DeliveryNotificationOptions = DeliveryNotificationOptions.OnFailure
                        If EMailAttachment1 <> "" Then
                            Epasts.Attachments.Add(New Attachment(EMailAttachment1)) ' Pievienojam failu pievienoto failu
                        End If
                        If EMailAttachment2 <> "" Then
                            Epasts.Attachments.Add(New Attachment(EMailAttachment2)) ' Pievienojam failu pievienoto failu
                        End If

                        SmtpClient.UseDefaultCredentials = False
                        SmtpClient.Host = SMTPServer
                        SmtpClient.Port = EMailPort
                        ' SSL is off only when the stored flag set security to None, and on
                        ' otherwise.
                        SmtpClient.EnableSsl = IIf(SMTPSecurity = SecureSocketOptions.None, False, True)
                        SmtpClient.Credentials = New System.Net.NetworkCredential(EMailFromUserName, EMailFromUserPass)

                        SmtpClient.Send(Epasts)
                        End Using
                    End Using
                End If

                Return True
            Catch ex As Exception
                ' The logged text carries the server, port and addresses, but not the user name or
                ' password.
                ErrorSystem.KludaEx("SendEmailWithAttachments; smtpserver:" & SMTPServer & "; port:" & EMailPort & "; fromemailadress:" & FromEmailAdress & "; toemailadress1:" & ToEMailAdress1 & "; toemailadress2:" & ToEMailAdress2, ex)
                Return False
            Finally
            End Try
        End Function


    End Class

End Namespace
