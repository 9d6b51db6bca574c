<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arpar001
    Inherits GrapeCity.ActiveReports.SectionReport
    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label130 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label141 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label152 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label155 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label154 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label156 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label158 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label159 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label160 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label161 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label162 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label163 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label164 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label165 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label166 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label167 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label168 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label169 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label170 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label171 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label172 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label173 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label174 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label175 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label176 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label177 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label178 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label179 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label180 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label181 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label182 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label183 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label184 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label185 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label186 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label187 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label188 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label189 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label190 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label191 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label192 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label193 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label194 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label195 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label196 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label197 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label198 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label199 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label200 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label201 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label202 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label203 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label204 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label205 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label206 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label207 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label208 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label209 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label210 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label211 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label212 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label213 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label214 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label215 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label216 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label217 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label218 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label219 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label220 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label221 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label222 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label223 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label224 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label225 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label226 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label227 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label228 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label229 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label231 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label232 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label233 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label234 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label235 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line85 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label285 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label286 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label287 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label288 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label289 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label290 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label291 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label292 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label293 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label294 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label295 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label296 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label297 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label299 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label301 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label302 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label303 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label304 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label305 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label307 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label308 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label309 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label310 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label311 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label312 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label348 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label388 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line

    Private Sub InitializeComponent()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label158 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label152 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label141 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label130 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label155 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label312 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label154 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label156 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label159 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label160 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label161 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label162 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label163 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label165 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label166 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label164 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label169 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label167 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label168 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label171 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label170 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label173 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label172 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label174 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label175 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label176 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label179 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label177 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label178 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label180 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label185 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label182 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label181 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label183 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label184 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label188 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label191 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label186 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label187 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label189 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label197 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label203 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label190 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label192 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label193 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label209 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label212 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label194 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label195 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label196 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label221 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label218 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label198 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label199 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label200 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label227 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label201 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label202 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label204 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label205 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label206 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label207 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label208 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label210 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label211 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label213 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label214 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label215 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label216 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label217 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label219 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label220 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label222 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label223 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label224 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label225 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label226 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label228 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label229 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label231 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label232 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label233 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label234 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label235 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label285 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label286 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label388 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label141, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label130, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label155, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label312, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label160, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label161, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label162, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label163, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label165, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label166, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label164, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label169, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label167, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label168, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label171, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label170, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label173, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label172, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label174, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label175, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label176, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label179, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label177, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label178, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label180, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label185, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label182, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label181, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label183, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label184, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label188, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label191, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label186, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label187, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label189, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label197, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label203, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label190, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label192, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label193, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label209, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label212, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label194, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label195, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label196, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label221, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label218, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label198, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label199, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label200, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label227, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label201, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label202, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label204, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label205, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label206, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label207, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label208, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label210, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label211, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label213, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label214, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label215, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label216, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label217, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label219, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label220, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label222, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label223, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label224, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label225, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label226, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label228, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label229, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label231, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label232, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label233, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label234, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label235, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label285, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label286, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label388, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label8, Me.Label158, Me.Label17, Me.Label152, Me.Label32, Me.Label141, Me.Label24, Me.Label130, Me.Label155, Me.Label312, Me.Label154, Me.Label156, Me.Label159, Me.Label160, Me.Label161, Me.Label162, Me.Label163, Me.Label165, Me.Label166, Me.Label164, Me.Label169, Me.Label167, Me.Label168, Me.Label171, Me.Label170, Me.Label173, Me.Label172, Me.Label174, Me.Label175, Me.Label176, Me.Label179, Me.Label177, Me.Label178, Me.Label180, Me.Label185, Me.Label182, Me.Label181, Me.Label183, Me.Label184, Me.Label188, Me.Label191, Me.Label186, Me.Label187, Me.Label189, Me.Label197, Me.Label203, Me.Label190, Me.Label192, Me.Label193, Me.Label209, Me.Label212, Me.Label194, Me.Label195, Me.Label196, Me.Label221, Me.Label218, Me.Label198, Me.Label199, Me.Label200, Me.Label227, Me.Label1, Me.Label201, Me.Label202, Me.Label204, Me.Label2, Me.Label3, Me.Label205, Me.Label206, Me.Label207, Me.Label4, Me.Label5, Me.Label208, Me.Label210, Me.Label211, Me.Label6, Me.Label7, Me.Label213, Me.Label214, Me.Label215, Me.Label9, Me.Label10, Me.Label216, Me.Label217, Me.Label219, Me.Label11, Me.Label12, Me.Label220, Me.Label222, Me.Label223, Me.Label13, Me.Label14, Me.Label224, Me.Label225, Me.Label226, Me.Label15, Me.Label16, Me.Label228, Me.Label229, Me.Label231, Me.Label18, Me.Label19, Me.Label232, Me.Label233, Me.Label234, Me.Label22, Me.Label23, Me.Label235, Me.Label285, Me.Label286, Me.Label25, Me.Label26})
        Me.Detail.Height = 6.13!
        Me.Detail.Name = "Detail"
        '
        'Label8
        '
        Me.Label8.Height = 0.2!
        Me.Label8.Left = 0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 9pt"
        Me.Label8.Text = "Uzņēmuma nosaukums:"
        Me.Label8.Top = 0!
        Me.Label8.Width = 1.9!
        '
        'Label158
        '
        Me.Label158.Height = 0.2!
        Me.Label158.Left = 1.9!
        Me.Label158.Name = "Label158"
        Me.Label158.Style = "font-size: 9pt"
        Me.Label158.Text = ""
        Me.Label158.Top = 0!
        Me.Label158.Width = 5.3!
        '
        'Label17
        '
        Me.Label17.Height = 0.2!
        Me.Label17.Left = 0!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 9pt"
        Me.Label17.Text = "Uzņēmuma reģistr. numurs:"
        Me.Label17.Top = 0.22!
        Me.Label17.Width = 1.9!
        '
        'Label152
        '
        Me.Label152.Height = 0.2!
        Me.Label152.Left = 1.9!
        Me.Label152.Name = "Label152"
        Me.Label152.Style = "font-size: 9pt"
        Me.Label152.Text = ""
        Me.Label152.Top = 0.22!
        Me.Label152.Width = 5.3!
        '
        'Label32
        '
        Me.Label32.Height = 0.2!
        Me.Label32.Left = 0!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-size: 9pt"
        Me.Label32.Text = "Juridiskā adrese:"
        Me.Label32.Top = 0.44!
        Me.Label32.Width = 1.9!
        '
        'Label141
        '
        Me.Label141.Height = 0.2!
        Me.Label141.Left = 1.9!
        Me.Label141.Name = "Label141"
        Me.Label141.Style = "font-size: 9pt"
        Me.Label141.Text = ""
        Me.Label141.Top = 0.44!
        Me.Label141.Width = 5.3!
        '
        'Label24
        '
        Me.Label24.Height = 0.2!
        Me.Label24.Left = 0!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-size: 9pt"
        Me.Label24.Text = "Tālrunis:"
        Me.Label24.Top = 0.66!
        Me.Label24.Width = 1.9!
        '
        'Label130
        '
        Me.Label130.Height = 0.2!
        Me.Label130.Left = 1.9!
        Me.Label130.Name = "Label130"
        Me.Label130.Style = "font-size: 9pt"
        Me.Label130.Text = ""
        Me.Label130.Top = 0.66!
        Me.Label130.Width = 5.3!
        '
        'Label155
        '
        Me.Label155.Height = 0.3!
        Me.Label155.Left = 0!
        Me.Label155.Name = "Label155"
        Me.Label155.Style = "font-size: 14pt; font-weight: bold; text-align: center"
        Me.Label155.Text = "Peļņas vai zaudējumu aprēķins"
        Me.Label155.Top = 1.03!
        Me.Label155.Width = 7.2!
        '
        'Label312
        '
        Me.Label312.Height = 0.2!
        Me.Label312.Left = 0!
        Me.Label312.Name = "Label312"
        Me.Label312.Style = "font-size: 9pt; text-align: center"
        Me.Label312.Text = ""
        Me.Label312.Top = 1.38!
        Me.Label312.Width = 7.2!
        '
        'Label154
        '
        Me.Label154.Height = 0.2!
        Me.Label154.Left = 0!
        Me.Label154.Name = "Label154"
        Me.Label154.Style = "font-size: 9pt"
        Me.Label154.Text = "Mērvienība: "
        Me.Label154.Top = 1.6!
        Me.Label154.Width = 3.8!
        '
        'Label156
        '
        Me.Label156.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Height = 0.4!
        Me.Label156.Left = 0!
        Me.Label156.Name = "Label156"
        Me.Label156.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label156.Text = "N"
        Me.Label156.Top = 1.85!
        Me.Label156.Width = 0.35!
        '
        'Label159
        '
        Me.Label159.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Height = 0.4!
        Me.Label159.Left = 0.35!
        Me.Label159.Name = "Label159"
        Me.Label159.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label159.Text = "Rādītāja nosaukums"
        Me.Label159.Top = 1.85!
        Me.Label159.Width = 3.85!
        '
        'Label160
        '
        Me.Label160.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Height = 0.4!
        Me.Label160.Left = 4.2!
        Me.Label160.Name = "Label160"
        Me.Label160.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label160.Text = "Rindas kods"
        Me.Label160.Top = 1.85!
        Me.Label160.Width = 0.6!
        '
        'Label161
        '
        Me.Label161.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Height = 0.4!
        Me.Label161.Left = 4.8!
        Me.Label161.Name = "Label161"
        Me.Label161.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label161.Text = "Pārskata perioda beigās"
        Me.Label161.Top = 1.85!
        Me.Label161.Width = 1.2!
        '
        'Label162
        '
        Me.Label162.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Height = 0.4!
        Me.Label162.Left = 6!
        Me.Label162.Name = "Label162"
        Me.Label162.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label162.Text = "Iepriekšējā pārskata perioda beigās"
        Me.Label162.Top = 1.85!
        Me.Label162.Width = 1.2!
        '
        'Label163
        '
        Me.Label163.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label163.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label163.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label163.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label163.Height = 0.18!
        Me.Label163.Left = 0!
        Me.Label163.Name = "Label163"
        Me.Label163.Style = "font-size: 8pt; text-align: center"
        Me.Label163.Text = "1"
        Me.Label163.Top = 2.25!
        Me.Label163.Width = 0.35!
        '
        'Label165
        '
        Me.Label165.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Height = 0.18!
        Me.Label165.Left = 0.35!
        Me.Label165.Name = "Label165"
        Me.Label165.Style = "font-size: 8pt"
        Me.Label165.Text = "Neto apgrozījums"
        Me.Label165.Top = 2.25!
        Me.Label165.Width = 3.85!
        '
        'Label166
        '
        Me.Label166.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Height = 0.18!
        Me.Label166.Left = 4.2!
        Me.Label166.Name = "Label166"
        Me.Label166.Style = "font-size: 8pt; text-align: center"
        Me.Label166.Text = "010"
        Me.Label166.Top = 2.25!
        Me.Label166.Width = 0.6!
        '
        'Label164
        '
        Me.Label164.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label164.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label164.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label164.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label164.Height = 0.18!
        Me.Label164.Left = 4.8!
        Me.Label164.Name = "Label164"
        Me.Label164.Style = "font-size: 8pt; text-align: right"
        Me.Label164.Text = ""
        Me.Label164.Top = 2.25!
        Me.Label164.Width = 1.2!
        '
        'Label169
        '
        Me.Label169.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Height = 0.18!
        Me.Label169.Left = 6!
        Me.Label169.Name = "Label169"
        Me.Label169.Style = "font-size: 8pt; text-align: right"
        Me.Label169.Text = ""
        Me.Label169.Top = 2.25!
        Me.Label169.Width = 1.2!
        '
        'Label167
        '
        Me.Label167.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label167.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label167.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label167.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label167.Height = 0.18!
        Me.Label167.Left = 0!
        Me.Label167.Name = "Label167"
        Me.Label167.Style = "font-size: 8pt; text-align: center"
        Me.Label167.Text = "2"
        Me.Label167.Top = 2.43!
        Me.Label167.Width = 0.35!
        '
        'Label168
        '
        Me.Label168.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Height = 0.18!
        Me.Label168.Left = 0.35!
        Me.Label168.Name = "Label168"
        Me.Label168.Style = "font-size: 8pt"
        Me.Label168.Text = "Pārdotās produkcijas ražošanas izmaksas"
        Me.Label168.Top = 2.43!
        Me.Label168.Width = 3.85!
        '
        'Label171
        '
        Me.Label171.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Height = 0.18!
        Me.Label171.Left = 4.2!
        Me.Label171.Name = "Label171"
        Me.Label171.Style = "font-size: 8pt; text-align: center"
        Me.Label171.Text = "020"
        Me.Label171.Top = 2.43!
        Me.Label171.Width = 0.6!
        '
        'Label170
        '
        Me.Label170.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label170.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label170.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label170.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label170.Height = 0.18!
        Me.Label170.Left = 4.8!
        Me.Label170.Name = "Label170"
        Me.Label170.Style = "font-size: 8pt; text-align: right"
        Me.Label170.Text = ""
        Me.Label170.Top = 2.43!
        Me.Label170.Width = 1.2!
        '
        'Label173
        '
        Me.Label173.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label173.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label173.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label173.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label173.Height = 0.18!
        Me.Label173.Left = 6!
        Me.Label173.Name = "Label173"
        Me.Label173.Style = "font-size: 8pt; text-align: right"
        Me.Label173.Text = ""
        Me.Label173.Top = 2.43!
        Me.Label173.Width = 1.2!
        '
        'Label172
        '
        Me.Label172.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label172.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label172.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label172.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label172.Height = 0.18!
        Me.Label172.Left = 0!
        Me.Label172.Name = "Label172"
        Me.Label172.Style = "font-size: 8pt; text-align: center"
        Me.Label172.Text = "3"
        Me.Label172.Top = 2.61!
        Me.Label172.Width = 0.35!
        '
        'Label174
        '
        Me.Label174.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Height = 0.18!
        Me.Label174.Left = 0.35!
        Me.Label174.Name = "Label174"
        Me.Label174.Style = "font-size: 8pt"
        Me.Label174.Text = "Bruto peļņa vai zaudējumi"
        Me.Label174.Top = 2.61!
        Me.Label174.Width = 3.85!
        '
        'Label175
        '
        Me.Label175.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label175.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label175.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label175.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label175.Height = 0.18!
        Me.Label175.Left = 4.2!
        Me.Label175.Name = "Label175"
        Me.Label175.Style = "font-size: 8pt; text-align: center"
        Me.Label175.Text = "030"
        Me.Label175.Top = 2.61!
        Me.Label175.Width = 0.6!
        '
        'Label176
        '
        Me.Label176.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label176.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label176.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label176.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label176.Height = 0.18!
        Me.Label176.Left = 4.8!
        Me.Label176.Name = "Label176"
        Me.Label176.Style = "font-size: 8pt; text-align: right"
        Me.Label176.Text = ""
        Me.Label176.Top = 2.61!
        Me.Label176.Width = 1.2!
        '
        'Label179
        '
        Me.Label179.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label179.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label179.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label179.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label179.Height = 0.18!
        Me.Label179.Left = 6!
        Me.Label179.Name = "Label179"
        Me.Label179.Style = "font-size: 8pt; text-align: right"
        Me.Label179.Text = ""
        Me.Label179.Top = 2.61!
        Me.Label179.Width = 1.2!
        '
        'Label177
        '
        Me.Label177.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Height = 0.18!
        Me.Label177.Left = 0!
        Me.Label177.Name = "Label177"
        Me.Label177.Style = "font-size: 8pt; text-align: center"
        Me.Label177.Text = "4"
        Me.Label177.Top = 2.79!
        Me.Label177.Width = 0.35!
        '
        'Label178
        '
        Me.Label178.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label178.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label178.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label178.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label178.Height = 0.18!
        Me.Label178.Left = 0.35!
        Me.Label178.Name = "Label178"
        Me.Label178.Style = "font-size: 8pt"
        Me.Label178.Text = "Pārdošanas izmaksas"
        Me.Label178.Top = 2.79!
        Me.Label178.Width = 3.85!
        '
        'Label180
        '
        Me.Label180.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Height = 0.18!
        Me.Label180.Left = 4.2!
        Me.Label180.Name = "Label180"
        Me.Label180.Style = "font-size: 8pt; text-align: center"
        Me.Label180.Text = "040"
        Me.Label180.Top = 2.79!
        Me.Label180.Width = 0.6!
        '
        'Label185
        '
        Me.Label185.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Height = 0.18!
        Me.Label185.Left = 4.8!
        Me.Label185.Name = "Label185"
        Me.Label185.Style = "font-size: 8pt; text-align: right"
        Me.Label185.Text = ""
        Me.Label185.Top = 2.79!
        Me.Label185.Width = 1.2!
        '
        'Label182
        '
        Me.Label182.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label182.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label182.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label182.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label182.Height = 0.18!
        Me.Label182.Left = 6!
        Me.Label182.Name = "Label182"
        Me.Label182.Style = "font-size: 8pt; text-align: right"
        Me.Label182.Text = ""
        Me.Label182.Top = 2.79!
        Me.Label182.Width = 1.2!
        '
        'Label181
        '
        Me.Label181.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label181.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label181.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label181.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label181.Height = 0.18!
        Me.Label181.Left = 0!
        Me.Label181.Name = "Label181"
        Me.Label181.Style = "font-size: 8pt; text-align: center"
        Me.Label181.Text = "5"
        Me.Label181.Top = 2.97!
        Me.Label181.Width = 0.35!
        '
        'Label183
        '
        Me.Label183.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label183.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label183.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label183.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label183.Height = 0.18!
        Me.Label183.Left = 0.35!
        Me.Label183.Name = "Label183"
        Me.Label183.Style = "font-size: 8pt"
        Me.Label183.Text = "Administrācijas izmaksas"
        Me.Label183.Top = 2.97!
        Me.Label183.Width = 3.85!
        '
        'Label184
        '
        Me.Label184.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label184.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label184.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label184.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label184.Height = 0.18!
        Me.Label184.Left = 4.2!
        Me.Label184.Name = "Label184"
        Me.Label184.Style = "font-size: 8pt; text-align: center"
        Me.Label184.Text = "050"
        Me.Label184.Top = 2.97!
        Me.Label184.Width = 0.6!
        '
        'Label188
        '
        Me.Label188.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Height = 0.18!
        Me.Label188.Left = 4.8!
        Me.Label188.Name = "Label188"
        Me.Label188.Style = "font-size: 8pt; text-align: right"
        Me.Label188.Text = ""
        Me.Label188.Top = 2.97!
        Me.Label188.Width = 1.2!
        '
        'Label191
        '
        Me.Label191.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label191.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label191.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label191.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label191.Height = 0.18!
        Me.Label191.Left = 6!
        Me.Label191.Name = "Label191"
        Me.Label191.Style = "font-size: 8pt; text-align: right"
        Me.Label191.Text = ""
        Me.Label191.Top = 2.97!
        Me.Label191.Width = 1.2!
        '
        'Label186
        '
        Me.Label186.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Height = 0.18!
        Me.Label186.Left = 0!
        Me.Label186.Name = "Label186"
        Me.Label186.Style = "font-size: 8pt; text-align: center"
        Me.Label186.Text = "6"
        Me.Label186.Top = 3.15!
        Me.Label186.Width = 0.35!
        '
        'Label187
        '
        Me.Label187.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label187.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label187.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label187.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label187.Height = 0.18!
        Me.Label187.Left = 0.35!
        Me.Label187.Name = "Label187"
        Me.Label187.Style = "font-size: 8pt"
        Me.Label187.Text = "Pārējie saimnieciskās darbības ieņēmumi"
        Me.Label187.Top = 3.15!
        Me.Label187.Width = 3.85!
        '
        'Label189
        '
        Me.Label189.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Height = 0.18!
        Me.Label189.Left = 4.2!
        Me.Label189.Name = "Label189"
        Me.Label189.Style = "font-size: 8pt; text-align: center"
        Me.Label189.Text = "060"
        Me.Label189.Top = 3.15!
        Me.Label189.Width = 0.6!
        '
        'Label197
        '
        Me.Label197.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label197.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label197.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label197.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label197.Height = 0.18!
        Me.Label197.Left = 4.8!
        Me.Label197.Name = "Label197"
        Me.Label197.Style = "font-size: 8pt; text-align: right"
        Me.Label197.Text = ""
        Me.Label197.Top = 3.15!
        Me.Label197.Width = 1.2!
        '
        'Label203
        '
        Me.Label203.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label203.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label203.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label203.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label203.Height = 0.18!
        Me.Label203.Left = 6!
        Me.Label203.Name = "Label203"
        Me.Label203.Style = "font-size: 8pt; text-align: right"
        Me.Label203.Text = ""
        Me.Label203.Top = 3.15!
        Me.Label203.Width = 1.2!
        '
        'Label190
        '
        Me.Label190.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label190.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label190.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label190.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label190.Height = 0.18!
        Me.Label190.Left = 0!
        Me.Label190.Name = "Label190"
        Me.Label190.Style = "font-size: 8pt; text-align: center"
        Me.Label190.Text = "7"
        Me.Label190.Top = 3.33!
        Me.Label190.Width = 0.35!
        '
        'Label192
        '
        Me.Label192.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label192.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label192.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label192.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label192.Height = 0.18!
        Me.Label192.Left = 0.35!
        Me.Label192.Name = "Label192"
        Me.Label192.Style = "font-size: 8pt"
        Me.Label192.Text = "Pārējās saimnieciskās darbības izmaksas"
        Me.Label192.Top = 3.33!
        Me.Label192.Width = 3.85!
        '
        'Label193
        '
        Me.Label193.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Height = 0.18!
        Me.Label193.Left = 4.2!
        Me.Label193.Name = "Label193"
        Me.Label193.Style = "font-size: 8pt; text-align: center"
        Me.Label193.Text = "070"
        Me.Label193.Top = 3.33!
        Me.Label193.Width = 0.6!
        '
        'Label209
        '
        Me.Label209.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label209.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label209.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label209.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label209.Height = 0.18!
        Me.Label209.Left = 4.8!
        Me.Label209.Name = "Label209"
        Me.Label209.Style = "font-size: 8pt; text-align: right"
        Me.Label209.Text = ""
        Me.Label209.Top = 3.33!
        Me.Label209.Width = 1.2!
        '
        'Label212
        '
        Me.Label212.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label212.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label212.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label212.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label212.Height = 0.18!
        Me.Label212.Left = 6!
        Me.Label212.Name = "Label212"
        Me.Label212.Style = "font-size: 8pt; text-align: right"
        Me.Label212.Text = ""
        Me.Label212.Top = 3.33!
        Me.Label212.Width = 1.2!
        '
        'Label194
        '
        Me.Label194.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Height = 0.18!
        Me.Label194.Left = 0!
        Me.Label194.Name = "Label194"
        Me.Label194.Style = "font-size: 8pt; text-align: center"
        Me.Label194.Text = "8"
        Me.Label194.Top = 3.51!
        Me.Label194.Width = 0.35!
        '
        'Label195
        '
        Me.Label195.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Height = 0.18!
        Me.Label195.Left = 0.35!
        Me.Label195.Name = "Label195"
        Me.Label195.Style = "font-size: 8pt"
        Me.Label195.Text = "Ieņēmumi no līdzdalības koncerna meitas un asociēto uzņēmumu kapitālos"
        Me.Label195.Top = 3.51!
        Me.Label195.Width = 3.85!
        '
        'Label196
        '
        Me.Label196.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Height = 0.18!
        Me.Label196.Left = 4.2!
        Me.Label196.Name = "Label196"
        Me.Label196.Style = "font-size: 8pt; text-align: center"
        Me.Label196.Text = "080"
        Me.Label196.Top = 3.51!
        Me.Label196.Width = 0.6!
        '
        'Label221
        '
        Me.Label221.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Height = 0.18!
        Me.Label221.Left = 4.8!
        Me.Label221.Name = "Label221"
        Me.Label221.Style = "font-size: 8pt; text-align: right"
        Me.Label221.Text = ""
        Me.Label221.Top = 3.51!
        Me.Label221.Width = 1.2!
        '
        'Label218
        '
        Me.Label218.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Height = 0.18!
        Me.Label218.Left = 6!
        Me.Label218.Name = "Label218"
        Me.Label218.Style = "font-size: 8pt; text-align: right"
        Me.Label218.Text = ""
        Me.Label218.Top = 3.51!
        Me.Label218.Width = 1.2!
        '
        'Label198
        '
        Me.Label198.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Height = 0.36!
        Me.Label198.Left = 0!
        Me.Label198.Name = "Label198"
        Me.Label198.Style = "font-size: 8pt; text-align: center"
        Me.Label198.Text = "9"
        Me.Label198.Top = 3.69!
        Me.Label198.Width = 0.35!
        '
        'Label199
        '
        Me.Label199.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Height = 0.36!
        Me.Label199.Left = 0.35!
        Me.Label199.Name = "Label199"
        Me.Label199.Style = "font-size: 8pt"
        Me.Label199.Text = "Ieņēmumi no vērtspapīriem un aizdevumiem, kas veidojuši ilgtermiņa ieguldījumus"
        Me.Label199.Top = 3.69!
        Me.Label199.Width = 3.85!
        '
        'Label200
        '
        Me.Label200.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Height = 0.36!
        Me.Label200.Left = 4.2!
        Me.Label200.Name = "Label200"
        Me.Label200.Style = "font-size: 8pt; text-align: center"
        Me.Label200.Text = "090"
        Me.Label200.Top = 3.69!
        Me.Label200.Width = 0.6!
        '
        'Label227
        '
        Me.Label227.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Height = 0.36!
        Me.Label227.Left = 4.8!
        Me.Label227.Name = "Label227"
        Me.Label227.Style = "font-size: 8pt; text-align: right"
        Me.Label227.Text = ""
        Me.Label227.Top = 3.69!
        Me.Label227.Width = 1.2!
        '
        'Label1
        '
        Me.Label1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Height = 0.36!
        Me.Label1.Left = 6!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 8pt; text-align: right"
        Me.Label1.Text = ""
        Me.Label1.Top = 3.69!
        Me.Label1.Width = 1.2!
        '
        'Label201
        '
        Me.Label201.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label201.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label201.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label201.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label201.Height = 0.18!
        Me.Label201.Left = 0!
        Me.Label201.Name = "Label201"
        Me.Label201.Style = "font-size: 8pt; text-align: center"
        Me.Label201.Text = "10"
        Me.Label201.Top = 4.05!
        Me.Label201.Width = 0.35!
        '
        'Label202
        '
        Me.Label202.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Height = 0.18!
        Me.Label202.Left = 0.35!
        Me.Label202.Name = "Label202"
        Me.Label202.Style = "font-size: 8pt"
        Me.Label202.Text = "Pārējie procentu ieņēmumi un tamlīdzīgi ieņēmumi"
        Me.Label202.Top = 4.05!
        Me.Label202.Width = 3.85!
        '
        'Label204
        '
        Me.Label204.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Height = 0.18!
        Me.Label204.Left = 4.2!
        Me.Label204.Name = "Label204"
        Me.Label204.Style = "font-size: 8pt; text-align: center"
        Me.Label204.Text = "100"
        Me.Label204.Top = 4.05!
        Me.Label204.Width = 0.6!
        '
        'Label2
        '
        Me.Label2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Height = 0.18!
        Me.Label2.Left = 4.8!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 8pt; text-align: right"
        Me.Label2.Text = ""
        Me.Label2.Top = 4.05!
        Me.Label2.Width = 1.2!
        '
        'Label3
        '
        Me.Label3.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Height = 0.18!
        Me.Label3.Left = 6!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 8pt; text-align: right"
        Me.Label3.Text = ""
        Me.Label3.Top = 4.05!
        Me.Label3.Width = 1.2!
        '
        'Label205
        '
        Me.Label205.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label205.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label205.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label205.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label205.Height = 0.36!
        Me.Label205.Left = 0!
        Me.Label205.Name = "Label205"
        Me.Label205.Style = "font-size: 8pt; text-align: center"
        Me.Label205.Text = "11"
        Me.Label205.Top = 4.23!
        Me.Label205.Width = 0.35!
        '
        'Label206
        '
        Me.Label206.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Height = 0.36!
        Me.Label206.Left = 0.35!
        Me.Label206.Name = "Label206"
        Me.Label206.Style = "font-size: 8pt"
        Me.Label206.Text = "Ilgtermiņa finansu ieguldījumu un īstermiņa vērtspapīru vērtības norakstīšana"
        Me.Label206.Top = 4.23!
        Me.Label206.Width = 3.85!
        '
        'Label207
        '
        Me.Label207.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Height = 0.36!
        Me.Label207.Left = 4.2!
        Me.Label207.Name = "Label207"
        Me.Label207.Style = "font-size: 8pt; text-align: center"
        Me.Label207.Text = "110"
        Me.Label207.Top = 4.23!
        Me.Label207.Width = 0.6!
        '
        'Label4
        '
        Me.Label4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Height = 0.36!
        Me.Label4.Left = 4.8!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 8pt; text-align: right"
        Me.Label4.Text = ""
        Me.Label4.Top = 4.23!
        Me.Label4.Width = 1.2!
        '
        'Label5
        '
        Me.Label5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Height = 0.36!
        Me.Label5.Left = 6!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 8pt; text-align: right"
        Me.Label5.Text = ""
        Me.Label5.Top = 4.23!
        Me.Label5.Width = 1.2!
        '
        'Label208
        '
        Me.Label208.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label208.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label208.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label208.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label208.Height = 0.18!
        Me.Label208.Left = 0!
        Me.Label208.Name = "Label208"
        Me.Label208.Style = "font-size: 8pt; text-align: center"
        Me.Label208.Text = "12"
        Me.Label208.Top = 4.59!
        Me.Label208.Width = 0.35!
        '
        'Label210
        '
        Me.Label210.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Height = 0.18!
        Me.Label210.Left = 0.35!
        Me.Label210.Name = "Label210"
        Me.Label210.Style = "font-size: 8pt"
        Me.Label210.Text = "Procentu maksājumi un tamlīdzīgas izmaksas"
        Me.Label210.Top = 4.59!
        Me.Label210.Width = 3.85!
        '
        'Label211
        '
        Me.Label211.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label211.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label211.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label211.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label211.Height = 0.18!
        Me.Label211.Left = 4.2!
        Me.Label211.Name = "Label211"
        Me.Label211.Style = "font-size: 8pt; text-align: center"
        Me.Label211.Text = "120"
        Me.Label211.Top = 4.59!
        Me.Label211.Width = 0.6!
        '
        'Label6
        '
        Me.Label6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Height = 0.18!
        Me.Label6.Left = 4.8!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 8pt; text-align: right"
        Me.Label6.Text = ""
        Me.Label6.Top = 4.59!
        Me.Label6.Width = 1.2!
        '
        'Label7
        '
        Me.Label7.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label7.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label7.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label7.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label7.Height = 0.18!
        Me.Label7.Left = 6!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 8pt; text-align: right"
        Me.Label7.Text = ""
        Me.Label7.Top = 4.59!
        Me.Label7.Width = 1.2!
        '
        'Label213
        '
        Me.Label213.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Height = 0.18!
        Me.Label213.Left = 0!
        Me.Label213.Name = "Label213"
        Me.Label213.Style = "font-size: 8pt; text-align: center"
        Me.Label213.Text = "13"
        Me.Label213.Top = 4.77!
        Me.Label213.Width = 0.35!
        '
        'Label214
        '
        Me.Label214.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label214.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label214.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label214.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label214.Height = 0.18!
        Me.Label214.Left = 0.35!
        Me.Label214.Name = "Label214"
        Me.Label214.Style = "font-size: 8pt"
        Me.Label214.Text = "Peļņa vai zaudējumi pirms ārkārtas posteņiem un nodokļiem"
        Me.Label214.Top = 4.77!
        Me.Label214.Width = 3.85!
        '
        'Label215
        '
        Me.Label215.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Height = 0.18!
        Me.Label215.Left = 4.2!
        Me.Label215.Name = "Label215"
        Me.Label215.Style = "font-size: 8pt; text-align: center"
        Me.Label215.Text = "130"
        Me.Label215.Top = 4.77!
        Me.Label215.Width = 0.6!
        '
        'Label9
        '
        Me.Label9.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Height = 0.18!
        Me.Label9.Left = 4.8!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 8pt; text-align: right"
        Me.Label9.Text = ""
        Me.Label9.Top = 4.77!
        Me.Label9.Width = 1.2!
        '
        'Label10
        '
        Me.Label10.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Height = 0.18!
        Me.Label10.Left = 6!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 8pt; text-align: right"
        Me.Label10.Text = ""
        Me.Label10.Top = 4.77!
        Me.Label10.Width = 1.2!
        '
        'Label216
        '
        Me.Label216.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Height = 0.18!
        Me.Label216.Left = 0!
        Me.Label216.Name = "Label216"
        Me.Label216.Style = "font-size: 8pt; text-align: center"
        Me.Label216.Text = "14"
        Me.Label216.Top = 4.95!
        Me.Label216.Width = 0.35!
        '
        'Label217
        '
        Me.Label217.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label217.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label217.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label217.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label217.Height = 0.18!
        Me.Label217.Left = 0.35!
        Me.Label217.Name = "Label217"
        Me.Label217.Style = "font-size: 8pt"
        Me.Label217.Text = "Ārkārtas ieņēmumi"
        Me.Label217.Top = 4.95!
        Me.Label217.Width = 3.85!
        '
        'Label219
        '
        Me.Label219.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Height = 0.18!
        Me.Label219.Left = 4.2!
        Me.Label219.Name = "Label219"
        Me.Label219.Style = "font-size: 8pt; text-align: center"
        Me.Label219.Text = "140"
        Me.Label219.Top = 4.95!
        Me.Label219.Width = 0.6!
        '
        'Label11
        '
        Me.Label11.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Height = 0.18!
        Me.Label11.Left = 4.8!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 8pt; text-align: right"
        Me.Label11.Text = ""
        Me.Label11.Top = 4.95!
        Me.Label11.Width = 1.2!
        '
        'Label12
        '
        Me.Label12.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label12.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label12.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label12.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label12.Height = 0.18!
        Me.Label12.Left = 6!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 8pt; text-align: right"
        Me.Label12.Text = ""
        Me.Label12.Top = 4.95!
        Me.Label12.Width = 1.2!
        '
        'Label220
        '
        Me.Label220.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Height = 0.18!
        Me.Label220.Left = 0!
        Me.Label220.Name = "Label220"
        Me.Label220.Style = "font-size: 8pt; text-align: center"
        Me.Label220.Text = "15"
        Me.Label220.Top = 5.13!
        Me.Label220.Width = 0.35!
        '
        'Label222
        '
        Me.Label222.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Height = 0.18!
        Me.Label222.Left = 0.35!
        Me.Label222.Name = "Label222"
        Me.Label222.Style = "font-size: 8pt"
        Me.Label222.Text = "Ārkārtas izmaksas"
        Me.Label222.Top = 5.13!
        Me.Label222.Width = 3.85!
        '
        'Label223
        '
        Me.Label223.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label223.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label223.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label223.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label223.Height = 0.18!
        Me.Label223.Left = 4.2!
        Me.Label223.Name = "Label223"
        Me.Label223.Style = "font-size: 8pt; text-align: center"
        Me.Label223.Text = "150"
        Me.Label223.Top = 5.13!
        Me.Label223.Width = 0.6!
        '
        'Label13
        '
        Me.Label13.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Height = 0.18!
        Me.Label13.Left = 4.8!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-size: 8pt; text-align: right"
        Me.Label13.Text = ""
        Me.Label13.Top = 5.13!
        Me.Label13.Width = 1.2!
        '
        'Label14
        '
        Me.Label14.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label14.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label14.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label14.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label14.Height = 0.18!
        Me.Label14.Left = 6!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 8pt; text-align: right"
        Me.Label14.Text = ""
        Me.Label14.Top = 5.13!
        Me.Label14.Width = 1.2!
        '
        'Label224
        '
        Me.Label224.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Height = 0.18!
        Me.Label224.Left = 0!
        Me.Label224.Name = "Label224"
        Me.Label224.Style = "font-size: 8pt; text-align: center"
        Me.Label224.Text = "16"
        Me.Label224.Top = 5.31!
        Me.Label224.Width = 0.35!
        '
        'Label225
        '
        Me.Label225.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label225.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label225.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label225.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label225.Height = 0.18!
        Me.Label225.Left = 0.35!
        Me.Label225.Name = "Label225"
        Me.Label225.Style = "font-size: 8pt"
        Me.Label225.Text = "Peļņa vai zaudējumi pirms nodokļiem"
        Me.Label225.Top = 5.31!
        Me.Label225.Width = 3.85!
        '
        'Label226
        '
        Me.Label226.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label226.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label226.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label226.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label226.Height = 0.18!
        Me.Label226.Left = 4.2!
        Me.Label226.Name = "Label226"
        Me.Label226.Style = "font-size: 8pt; text-align: center"
        Me.Label226.Text = "160"
        Me.Label226.Top = 5.31!
        Me.Label226.Width = 0.6!
        '
        'Label15
        '
        Me.Label15.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Height = 0.18!
        Me.Label15.Left = 4.8!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 8pt; text-align: right"
        Me.Label15.Text = ""
        Me.Label15.Top = 5.31!
        Me.Label15.Width = 1.2!
        '
        'Label16
        '
        Me.Label16.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Height = 0.18!
        Me.Label16.Left = 6!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-size: 8pt; text-align: right"
        Me.Label16.Text = ""
        Me.Label16.Top = 5.31!
        Me.Label16.Width = 1.2!
        '
        'Label228
        '
        Me.Label228.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Height = 0.18!
        Me.Label228.Left = 0!
        Me.Label228.Name = "Label228"
        Me.Label228.Style = "font-size: 8pt; text-align: center"
        Me.Label228.Text = "17"
        Me.Label228.Top = 5.49!
        Me.Label228.Width = 0.35!
        '
        'Label229
        '
        Me.Label229.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label229.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label229.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label229.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label229.Height = 0.18!
        Me.Label229.Left = 0.35!
        Me.Label229.Name = "Label229"
        Me.Label229.Style = "font-size: 8pt"
        Me.Label229.Text = "Uzņēmuma ienākuma nodoklis par pārskata gadu"
        Me.Label229.Top = 5.49!
        Me.Label229.Width = 3.85!
        '
        'Label231
        '
        Me.Label231.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Height = 0.18!
        Me.Label231.Left = 4.2!
        Me.Label231.Name = "Label231"
        Me.Label231.Style = "font-size: 8pt; text-align: center"
        Me.Label231.Text = "170"
        Me.Label231.Top = 5.49!
        Me.Label231.Width = 0.6!
        '
        'Label18
        '
        Me.Label18.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Height = 0.18!
        Me.Label18.Left = 4.8!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 8pt; text-align: right"
        Me.Label18.Text = ""
        Me.Label18.Top = 5.49!
        Me.Label18.Width = 1.2!
        '
        'Label19
        '
        Me.Label19.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Height = 0.18!
        Me.Label19.Left = 6!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 8pt; text-align: right"
        Me.Label19.Text = ""
        Me.Label19.Top = 5.49!
        Me.Label19.Width = 1.2!
        '
        'Label232
        '
        Me.Label232.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label232.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label232.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label232.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label232.Height = 0.18!
        Me.Label232.Left = 0!
        Me.Label232.Name = "Label232"
        Me.Label232.Style = "font-size: 8pt; text-align: center"
        Me.Label232.Text = "18"
        Me.Label232.Top = 5.67!
        Me.Label232.Width = 0.35!
        '
        'Label233
        '
        Me.Label233.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label233.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label233.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label233.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label233.Height = 0.18!
        Me.Label233.Left = 0.35!
        Me.Label233.Name = "Label233"
        Me.Label233.Style = "font-size: 8pt"
        Me.Label233.Text = "Pārējie nodokļi"
        Me.Label233.Top = 5.67!
        Me.Label233.Width = 3.85!
        '
        'Label234
        '
        Me.Label234.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label234.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label234.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label234.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label234.Height = 0.18!
        Me.Label234.Left = 4.2!
        Me.Label234.Name = "Label234"
        Me.Label234.Style = "font-size: 8pt; text-align: center"
        Me.Label234.Text = "190"
        Me.Label234.Top = 5.67!
        Me.Label234.Width = 0.6!
        '
        'Label22
        '
        Me.Label22.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Height = 0.18!
        Me.Label22.Left = 4.8!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 8pt; text-align: right"
        Me.Label22.Text = ""
        Me.Label22.Top = 5.67!
        Me.Label22.Width = 1.2!
        '
        'Label23
        '
        Me.Label23.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Height = 0.18!
        Me.Label23.Left = 6!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 8pt; text-align: right"
        Me.Label23.Text = ""
        Me.Label23.Top = 5.67!
        Me.Label23.Width = 1.2!
        '
        'Label235
        '
        Me.Label235.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label235.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label235.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label235.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label235.Height = 0.18!
        Me.Label235.Left = 0!
        Me.Label235.Name = "Label235"
        Me.Label235.Style = "font-size: 8pt; text-align: center"
        Me.Label235.Text = "19"
        Me.Label235.Top = 5.85!
        Me.Label235.Width = 0.35!
        '
        'Label285
        '
        Me.Label285.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Height = 0.18!
        Me.Label285.Left = 0.35!
        Me.Label285.Name = "Label285"
        Me.Label285.Style = "font-size: 8pt"
        Me.Label285.Text = "Pārskata gada peļņa vai zaudējumi"
        Me.Label285.Top = 5.85!
        Me.Label285.Width = 3.85!
        '
        'Label286
        '
        Me.Label286.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Height = 0.18!
        Me.Label286.Left = 4.2!
        Me.Label286.Name = "Label286"
        Me.Label286.Style = "font-size: 8pt; text-align: center"
        Me.Label286.Text = "200"
        Me.Label286.Top = 5.85!
        Me.Label286.Width = 0.6!
        '
        'Label25
        '
        Me.Label25.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Height = 0.18!
        Me.Label25.Left = 4.8!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 8pt; text-align: right"
        Me.Label25.Text = ""
        Me.Label25.Top = 5.85!
        Me.Label25.Width = 1.2!
        '
        'Label26
        '
        Me.Label26.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Height = 0.18!
        Me.Label26.Left = 6!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 8pt; text-align: right"
        Me.Label26.Text = ""
        Me.Label26.Top = 5.85!
        Me.Label26.Width = 1.2!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label388})
        Me.PageFooter.Height = 0.25!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label388
        '
        Me.Label388.Height = 0.18!
        Me.Label388.Left = 0!
        Me.Label388.Name = "Label388"
        Me.Label388.Style = "font-size: 7pt"
        Me.Label388.Text = ""
        Me.Label388.Top = 0!
        Me.Label388.Width = 4.5!
        '
        'arpar001
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.4!
        Me.PageSettings.Margins.Right = 0.4!
        Me.PageSettings.Margins.Top = 0.4!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.69291!
        Me.PageSettings.PaperWidth = 8.267716!
        Me.PrintWidth = 7.2!
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label141, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label130, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label155, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label312, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label160, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label161, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label162, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label163, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label165, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label166, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label164, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label169, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label167, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label168, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label171, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label170, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label173, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label172, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label174, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label175, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label176, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label179, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label177, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label178, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label180, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label185, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label182, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label181, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label183, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label184, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label188, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label191, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label186, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label187, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label189, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label197, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label203, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label190, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label192, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label193, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label209, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label212, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label194, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label195, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label196, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label221, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label218, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label198, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label199, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label200, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label227, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label201, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label202, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label204, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label205, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label206, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label207, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label208, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label210, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label211, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label213, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label214, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label215, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label216, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label217, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label219, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label220, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label222, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label223, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label224, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label225, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label226, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label228, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label229, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label231, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label232, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label233, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label234, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label235, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label285, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label286, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label388, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
