''' <summary>
''' Datu imports no Algorego: the window frmDatuImportsNoDAIS was made from (its designer still
''' carries this title), so it reads the same semicolon-separated text file of sales documents with
''' their accounts and posts it through the same code.
''' </summary>
Public Class frmDatuImportsNoAlgorego

End Class
