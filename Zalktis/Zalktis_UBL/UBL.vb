' Lets the user pick an XML file and deserializes it into a UblSharp InvoiceType with
' XmlSerializer. Every failure returns Nothing: an empty path silently, a missing file after a
' DMsg error message, and any exception after a log record.
Imports UblSharp
Imports Msg
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Ex

Namespace Zalktis_UBL

  Public Class UBL

#Region "XML"

    Public Shared Function GetUBLInvoiceTypeFromXmlFile() As UblSharp.InvoiceType
      Try
        Dim fails As String = FailuSistēma.GetExistOpenFile("E-rēķina xml faila izvēle importēšanai", "Datu fails (*.xml)|*.xml", "xml")

        If fails = "" Then Return Nothing

        If IO.File.Exists(fails) = False Then
          DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Fails nav atrasts!" & Environment.NewLine & "Mēģiniet vēlreiz ieimportēt failu.", DMsg.MsgButtons.OK, DMsg.MsgIcons.Kritiska_kļūda, "")
          Return Nothing
        End If

        Dim e_rekins As UblSharp.InvoiceType
        Dim SerXMLfile As Xml.Serialization.XmlSerializer
        ' The serializer is built for InvoiceType, so the file's root element must match that
        ' type's XML mapping or Deserialize throws.
        SerXMLfile = New Xml.Serialization.XmlSerializer(GetType(UblSharp.InvoiceType))

        e_rekins = Nothing

        ' Using disposes the reader even when Deserialize throws, before the Catch logs the
        ' exception.
        Using SReader As New IO.StreamReader(fails)
          e_rekins = CType(SerXMLfile.Deserialize(SReader), UblSharp.InvoiceType)
        End Using
        Return e_rekins

      Catch ex As Exception
        Logs.WriterExceptionLogRecord(ex,
          "Nevar ielādēt e-rēķina xml failu, nav īstais fails vai nav pareizi sagatavots!", Logs.Channels.FileDbPaz)
        Return Nothing
      End Try

    End Function

#End Region

  End Class

End Namespace
