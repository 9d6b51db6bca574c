''' <summary>
''' Datu imports no Horizon/rēķinu saraksta: a sales invoice list exported as flat XML (one element
''' per invoice, one child element per column), read and posted as frmDatuImportsNoSis02 does; both
''' "individual system" imports were made from this window (their Load still logs under its name),
''' and Sistēma nr.2 kept its generic list reader and settings.
''' </summary>
Public Class frmDatuImportsNoHorizon

End Class
