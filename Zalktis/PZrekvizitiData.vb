''' <summary>
''' Carries values as Friend auto-properties without logic or checks; TransportsPersonalID, AgentsID
''' and BankasRekvizitiVariants are Integer, and all others are String.
''' </summary>
Public Class PZrekvizitiData

  Friend Property TransportsPersonalID As Integer
  Friend Property Automarka As String
  Friend Property Soferis As String
  Friend Property DarijumaApraksts As String
  Friend Property DRN As String
  Friend Property Iepakojums As String
  Friend Property ProjektsID As String
  Friend Property AgentsID As Integer
  Friend Property BankasRekvizitiVariants As Integer

End Class
