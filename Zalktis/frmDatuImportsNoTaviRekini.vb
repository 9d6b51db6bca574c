''' <summary>
''' Datu imports no Tavi rēķini: an e-invoice XML file (version 1.2) of the invoices issued and
''' received through Tavi rēķini, read and posted as frmDatuImportsNoEstonia12xml does; that window
''' grew out of this import (its file dialog still asks for the "Tavi rēķini xml" file) and its
''' settings window holds the accounts both use.
''' </summary>
Public Class frmDatuImportsNoTaviRekini

End Class
