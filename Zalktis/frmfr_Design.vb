''' <summary>
''' The report designer window that ReportSystem.FReport_Design opens for a FastReport report:
''' DesignerControl1 holds the report, Label1 shows the code the report is kept under.
''' </summary>
Public Class frmfr_Design

End Class
