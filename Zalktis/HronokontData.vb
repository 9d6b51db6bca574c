''' <summary>
''' Holds one record's values as Friend auto-properties with no logic or checks, so code in the same
''' assembly sets and reads them directly; every amount is Decimal except Cena, which is Double.
''' </summary>
Public Class HronokontData

  Friend Property HronoKontID As Integer
  Friend Property DKonts As String
  Friend Property DDaudzums As Decimal
  Friend Property KKonts As String
  Friend Property PreceID As String
  Friend Property SummaLVL As Decimal
  Friend Property Summa As Decimal
  Friend Property Text As String
  Friend Property Tips As Decimal
  Friend Property Rezerve1 As String
  Friend Property Rezerve2 As String
  Friend Property Rezerve3 As String
  Friend Property Cena As Double
  Friend Property PVN As String
  Friend Property Partija As String
  Friend Property AkcizeMarka As String

End Class
