Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arpar001v2
    Inherits GrapeCity.ActiveReports.SectionReport

    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label130 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label141 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label152 As GrapeCity.ActiveReports.SectionReportModel.Label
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
    Friend WithEvents Label388 As SectionReportModel.Label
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
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label44 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label45 As GrapeCity.ActiveReports.SectionReportModel.Label

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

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
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label312 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label154 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label164 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label169 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label170 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label173 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label44 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label45 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label46 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label176 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label179 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label47 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label50 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label51 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label185 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label182 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label52 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label53 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label188 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label191 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label197 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label203 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label62 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label63 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label64 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label209 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label212 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label65 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label68 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label69 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label221 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label218 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label70 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label71 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label74 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label227 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label75 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label76 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label77 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label80 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label81 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label82 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label83 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label86 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label87 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label156 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label159 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label160 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label161 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label162 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label163 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label165 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label166 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label167 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label168 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label171 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label172 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label174 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label175 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label177 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label178 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label180 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label181 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label183 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label184 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label186 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label187 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label189 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label190 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label192 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label193 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label194 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label195 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label196 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label198 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label43 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label199 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label200 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label201 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label48 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label49 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label202 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label204 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label205 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label54 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label206 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label207 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label208 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label60 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label210 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label211 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label213 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label66 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label67 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label214 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label215 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label216 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label72 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label73 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label217 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label219 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label220 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label78 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label79 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label222 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label223 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label224 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label84 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label85 = New GrapeCity.ActiveReports.SectionReportModel.Label()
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
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label312, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label164, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label169, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label170, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label173, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label176, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label179, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label185, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label182, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label188, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label191, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label197, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label203, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label209, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label212, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label221, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label218, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label74, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label227, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label75, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label76, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label77, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label80, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label81, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label82, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label83, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label86, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label87, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label160, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label161, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label162, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label163, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label165, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label166, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label167, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label168, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label171, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label172, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label174, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label175, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label177, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label178, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label180, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label181, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label183, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label184, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label186, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label187, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label189, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label190, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label192, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label193, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label194, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label195, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label196, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label198, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label199, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label200, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label201, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label202, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label204, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label205, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label206, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label207, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label208, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label210, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label211, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label213, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label214, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label215, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label216, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label217, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label219, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label220, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label78, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label79, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label222, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label223, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label224, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label84, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label85, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label388, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label8, Me.Label158, Me.Label17, Me.Label152, Me.Label32, Me.Label141, Me.Label24, Me.Label130, Me.Label27, Me.Label312, Me.Label154, Me.Label20, Me.Label21, Me.Label28, Me.Label31, Me.Label33, Me.Label34, Me.Label35, Me.Label38, Me.Label164, Me.Label169, Me.Label39, Me.Label40, Me.Label41, Me.Label170, Me.Label173, Me.Label44, Me.Label45, Me.Label46, Me.Label176, Me.Label179, Me.Label47, Me.Label50, Me.Label51, Me.Label185, Me.Label182, Me.Label52, Me.Label53, Me.Label56, Me.Label188, Me.Label191, Me.Label57, Me.Label58, Me.Label59, Me.Label197, Me.Label203, Me.Label62, Me.Label63, Me.Label64, Me.Label209, Me.Label212, Me.Label65, Me.Label68, Me.Label69, Me.Label221, Me.Label218, Me.Label70, Me.Label71, Me.Label74, Me.Label227, Me.Label1, Me.Label75, Me.Label76, Me.Label77, Me.Label2, Me.Label3, Me.Label80, Me.Label81, Me.Label82, Me.Label4, Me.Label5, Me.Label83, Me.Label86, Me.Label87, Me.Label6, Me.Label7, Me.Label156, Me.Label159, Me.Label160, Me.Label9, Me.Label10, Me.Label161, Me.Label162, Me.Label163, Me.Label11, Me.Label12, Me.Label165, Me.Label166, Me.Label167, Me.Label13, Me.Label14, Me.Label168, Me.Label171, Me.Label172, Me.Label15, Me.Label16, Me.Label174, Me.Label175, Me.Label177, Me.Label18, Me.Label19, Me.Label178, Me.Label180, Me.Label181, Me.Label22, Me.Label23, Me.Label183, Me.Label184, Me.Label186, Me.Label25, Me.Label26, Me.Label187, Me.Label189, Me.Label190, Me.Label29, Me.Label30, Me.Label192, Me.Label193, Me.Label194, Me.Label36, Me.Label37, Me.Label195, Me.Label196, Me.Label198, Me.Label42, Me.Label43, Me.Label199, Me.Label200, Me.Label201, Me.Label48, Me.Label49, Me.Label202, Me.Label204, Me.Label205, Me.Label54, Me.Label55, Me.Label206, Me.Label207, Me.Label208, Me.Label60, Me.Label61, Me.Label210, Me.Label211, Me.Label213, Me.Label66, Me.Label67, Me.Label214, Me.Label215, Me.Label216, Me.Label72, Me.Label73, Me.Label217, Me.Label219, Me.Label220, Me.Label78, Me.Label79, Me.Label222, Me.Label223, Me.Label224, Me.Label84, Me.Label85})
        Me.Detail.Height = 8.47!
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
        'Label27
        '
        Me.Label27.Height = 0.3!
        Me.Label27.Left = 0!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 14pt; font-weight: bold; text-align: center"
        Me.Label27.Text = "Peļņas vai zaudējumu aprēķins"
        Me.Label27.Top = 1.03!
        Me.Label27.Width = 7.2!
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
        'Label20
        '
        Me.Label20.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Height = 0.4!
        Me.Label20.Left = 0!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label20.Text = "N"
        Me.Label20.Top = 1.85!
        Me.Label20.Width = 0.35!
        '
        'Label21
        '
        Me.Label21.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Height = 0.4!
        Me.Label21.Left = 0.35!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label21.Text = "Posteņa nosaukums"
        Me.Label21.Top = 1.85!
        Me.Label21.Width = 3.85!
        '
        'Label28
        '
        Me.Label28.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Height = 0.4!
        Me.Label28.Left = 4.2!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label28.Text = "Rindas kods"
        Me.Label28.Top = 1.85!
        Me.Label28.Width = 0.6!
        '
        'Label31
        '
        Me.Label31.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Height = 0.4!
        Me.Label31.Left = 4.8!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label31.Text = "Pārskata gada beigās"
        Me.Label31.Top = 1.85!
        Me.Label31.Width = 1.2!
        '
        'Label33
        '
        Me.Label33.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Height = 0.4!
        Me.Label33.Left = 6!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label33.Text = "Iepriekšējā pārskata gada beigās"
        Me.Label33.Top = 1.85!
        Me.Label33.Width = 1.2!
        '
        'Label34
        '
        Me.Label34.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Height = 0.18!
        Me.Label34.Left = 0!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 8pt; text-align: center"
        Me.Label34.Text = "1"
        Me.Label34.Top = 2.25!
        Me.Label34.Width = 0.35!
        '
        'Label35
        '
        Me.Label35.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Height = 0.18!
        Me.Label35.Left = 0.35!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-size: 8pt"
        Me.Label35.Text = "Neto apgrozījums"
        Me.Label35.Top = 2.25!
        Me.Label35.Width = 3.85!
        '
        'Label38
        '
        Me.Label38.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Height = 0.18!
        Me.Label38.Left = 4.2!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-size: 8pt; text-align: center"
        Me.Label38.Text = "010"
        Me.Label38.Top = 2.25!
        Me.Label38.Width = 0.6!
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
        'Label39
        '
        Me.Label39.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Height = 0.18!
        Me.Label39.Left = 0!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-size: 8pt; text-align: center"
        Me.Label39.Text = ""
        Me.Label39.Top = 2.43!
        Me.Label39.Width = 0.35!
        '
        'Label40
        '
        Me.Label40.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Height = 0.18!
        Me.Label40.Left = 0.35!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-size: 8pt"
        Me.Label40.Text = "a) no lauksaimnieciskās darbības"
        Me.Label40.Top = 2.43!
        Me.Label40.Width = 3.85!
        '
        'Label41
        '
        Me.Label41.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Height = 0.18!
        Me.Label41.Left = 4.2!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-size: 8pt; text-align: center"
        Me.Label41.Text = "020"
        Me.Label41.Top = 2.43!
        Me.Label41.Width = 0.6!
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
        'Label44
        '
        Me.Label44.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Height = 0.18!
        Me.Label44.Left = 0!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-size: 8pt; text-align: center"
        Me.Label44.Text = ""
        Me.Label44.Top = 2.61!
        Me.Label44.Width = 0.35!
        '
        'Label45
        '
        Me.Label45.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Height = 0.18!
        Me.Label45.Left = 0.35!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-size: 8pt"
        Me.Label45.Text = "b) no citiem pamatdarbības veidiem"
        Me.Label45.Top = 2.61!
        Me.Label45.Width = 3.85!
        '
        'Label46
        '
        Me.Label46.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Height = 0.18!
        Me.Label46.Left = 4.2!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-size: 8pt; text-align: center"
        Me.Label46.Text = "030"
        Me.Label46.Top = 2.61!
        Me.Label46.Width = 0.6!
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
        'Label47
        '
        Me.Label47.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Height = 0.36!
        Me.Label47.Left = 0!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "font-size: 8pt; text-align: center"
        Me.Label47.Text = "2"
        Me.Label47.Top = 2.79!
        Me.Label47.Width = 0.35!
        '
        'Label50
        '
        Me.Label50.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Height = 0.36!
        Me.Label50.Left = 0.35!
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "font-size: 8pt"
        Me.Label50.Text = "Pārdotās prod. ražošanas pašizmaksa, pārdoto preču vai sniegto pak.ieg.izmaksas"
        Me.Label50.Top = 2.79!
        Me.Label50.Width = 3.85!
        '
        'Label51
        '
        Me.Label51.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Height = 0.36!
        Me.Label51.Left = 4.2!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "font-size: 8pt; text-align: center"
        Me.Label51.Text = "040"
        Me.Label51.Top = 2.79!
        Me.Label51.Width = 0.6!
        '
        'Label185
        '
        Me.Label185.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Height = 0.36!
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
        Me.Label182.Height = 0.36!
        Me.Label182.Left = 6!
        Me.Label182.Name = "Label182"
        Me.Label182.Style = "font-size: 8pt; text-align: right"
        Me.Label182.Text = ""
        Me.Label182.Top = 2.79!
        Me.Label182.Width = 1.2!
        '
        'Label52
        '
        Me.Label52.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Height = 0.18!
        Me.Label52.Left = 0!
        Me.Label52.Name = "Label52"
        Me.Label52.Style = "font-size: 8pt; text-align: center"
        Me.Label52.Text = "3"
        Me.Label52.Top = 3.15!
        Me.Label52.Width = 0.35!
        '
        'Label53
        '
        Me.Label53.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Height = 0.18!
        Me.Label53.Left = 0.35!
        Me.Label53.Name = "Label53"
        Me.Label53.Style = "font-size: 8pt"
        Me.Label53.Text = "Bruto peļņa vai zaudējumi"
        Me.Label53.Top = 3.15!
        Me.Label53.Width = 3.85!
        '
        'Label56
        '
        Me.Label56.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Height = 0.18!
        Me.Label56.Left = 4.2!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "font-size: 8pt; text-align: center"
        Me.Label56.Text = "050"
        Me.Label56.Top = 3.15!
        Me.Label56.Width = 0.6!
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
        Me.Label188.Top = 3.15!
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
        Me.Label191.Top = 3.15!
        Me.Label191.Width = 1.2!
        '
        'Label57
        '
        Me.Label57.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Height = 0.18!
        Me.Label57.Left = 0!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = "font-size: 8pt; text-align: center"
        Me.Label57.Text = "4"
        Me.Label57.Top = 3.33!
        Me.Label57.Width = 0.35!
        '
        'Label58
        '
        Me.Label58.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Height = 0.18!
        Me.Label58.Left = 0.35!
        Me.Label58.Name = "Label58"
        Me.Label58.Style = "font-size: 8pt"
        Me.Label58.Text = "Pārdošanas izmaksas"
        Me.Label58.Top = 3.33!
        Me.Label58.Width = 3.85!
        '
        'Label59
        '
        Me.Label59.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Height = 0.18!
        Me.Label59.Left = 4.2!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "font-size: 8pt; text-align: center"
        Me.Label59.Text = "060"
        Me.Label59.Top = 3.33!
        Me.Label59.Width = 0.6!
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
        Me.Label197.Top = 3.33!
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
        Me.Label203.Top = 3.33!
        Me.Label203.Width = 1.2!
        '
        'Label62
        '
        Me.Label62.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label62.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label62.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label62.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label62.Height = 0.18!
        Me.Label62.Left = 0!
        Me.Label62.Name = "Label62"
        Me.Label62.Style = "font-size: 8pt; text-align: center"
        Me.Label62.Text = "5"
        Me.Label62.Top = 3.51!
        Me.Label62.Width = 0.35!
        '
        'Label63
        '
        Me.Label63.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label63.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label63.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label63.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label63.Height = 0.18!
        Me.Label63.Left = 0.35!
        Me.Label63.Name = "Label63"
        Me.Label63.Style = "font-size: 8pt"
        Me.Label63.Text = "Administrācijas izmaksas"
        Me.Label63.Top = 3.51!
        Me.Label63.Width = 3.85!
        '
        'Label64
        '
        Me.Label64.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label64.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label64.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label64.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label64.Height = 0.18!
        Me.Label64.Left = 4.2!
        Me.Label64.Name = "Label64"
        Me.Label64.Style = "font-size: 8pt; text-align: center"
        Me.Label64.Text = "070"
        Me.Label64.Top = 3.51!
        Me.Label64.Width = 0.6!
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
        Me.Label209.Top = 3.51!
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
        Me.Label212.Top = 3.51!
        Me.Label212.Width = 1.2!
        '
        'Label65
        '
        Me.Label65.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label65.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label65.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label65.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label65.Height = 0.18!
        Me.Label65.Left = 0!
        Me.Label65.Name = "Label65"
        Me.Label65.Style = "font-size: 8pt; text-align: center"
        Me.Label65.Text = "6"
        Me.Label65.Top = 3.69!
        Me.Label65.Width = 0.35!
        '
        'Label68
        '
        Me.Label68.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label68.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label68.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label68.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label68.Height = 0.18!
        Me.Label68.Left = 0.35!
        Me.Label68.Name = "Label68"
        Me.Label68.Style = "font-size: 8pt"
        Me.Label68.Text = "Pārējie saimnieciskās darbības ieņēmumi"
        Me.Label68.Top = 3.69!
        Me.Label68.Width = 3.85!
        '
        'Label69
        '
        Me.Label69.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label69.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label69.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label69.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label69.Height = 0.18!
        Me.Label69.Left = 4.2!
        Me.Label69.Name = "Label69"
        Me.Label69.Style = "font-size: 8pt; text-align: center"
        Me.Label69.Text = "080"
        Me.Label69.Top = 3.69!
        Me.Label69.Width = 0.6!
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
        Me.Label221.Top = 3.69!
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
        Me.Label218.Top = 3.69!
        Me.Label218.Width = 1.2!
        '
        'Label70
        '
        Me.Label70.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label70.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label70.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label70.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label70.Height = 0.18!
        Me.Label70.Left = 0!
        Me.Label70.Name = "Label70"
        Me.Label70.Style = "font-size: 8pt; text-align: center"
        Me.Label70.Text = "7"
        Me.Label70.Top = 3.87!
        Me.Label70.Width = 0.35!
        '
        'Label71
        '
        Me.Label71.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label71.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label71.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label71.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label71.Height = 0.18!
        Me.Label71.Left = 0.35!
        Me.Label71.Name = "Label71"
        Me.Label71.Style = "font-size: 8pt"
        Me.Label71.Text = "Pārējās saimnieciskās darbības izmaksas"
        Me.Label71.Top = 3.87!
        Me.Label71.Width = 3.85!
        '
        'Label74
        '
        Me.Label74.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label74.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label74.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label74.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label74.Height = 0.18!
        Me.Label74.Left = 4.2!
        Me.Label74.Name = "Label74"
        Me.Label74.Style = "font-size: 8pt; text-align: center"
        Me.Label74.Text = "090"
        Me.Label74.Top = 3.87!
        Me.Label74.Width = 0.6!
        '
        'Label227
        '
        Me.Label227.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Height = 0.18!
        Me.Label227.Left = 4.8!
        Me.Label227.Name = "Label227"
        Me.Label227.Style = "font-size: 8pt; text-align: right"
        Me.Label227.Text = ""
        Me.Label227.Top = 3.87!
        Me.Label227.Width = 1.2!
        '
        'Label1
        '
        Me.Label1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Height = 0.18!
        Me.Label1.Left = 6!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 8pt; text-align: right"
        Me.Label1.Text = ""
        Me.Label1.Top = 3.87!
        Me.Label1.Width = 1.2!
        '
        'Label75
        '
        Me.Label75.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label75.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label75.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label75.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label75.Height = 0.18!
        Me.Label75.Left = 0!
        Me.Label75.Name = "Label75"
        Me.Label75.Style = "font-size: 8pt; text-align: center"
        Me.Label75.Text = "8"
        Me.Label75.Top = 4.05!
        Me.Label75.Width = 0.35!
        '
        'Label76
        '
        Me.Label76.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label76.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label76.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label76.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label76.Height = 0.18!
        Me.Label76.Left = 0.35!
        Me.Label76.Name = "Label76"
        Me.Label76.Style = "font-size: 8pt"
        Me.Label76.Text = "Ieņēmumi no līdzdalības:"
        Me.Label76.Top = 4.05!
        Me.Label76.Width = 3.85!
        '
        'Label77
        '
        Me.Label77.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label77.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label77.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label77.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label77.Height = 0.18!
        Me.Label77.Left = 4.2!
        Me.Label77.Name = "Label77"
        Me.Label77.Style = "font-size: 8pt; text-align: center"
        Me.Label77.Text = "100"
        Me.Label77.Top = 4.05!
        Me.Label77.Width = 0.6!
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
        'Label80
        '
        Me.Label80.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label80.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label80.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label80.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label80.Height = 0.18!
        Me.Label80.Left = 0!
        Me.Label80.Name = "Label80"
        Me.Label80.Style = "font-size: 8pt; text-align: center"
        Me.Label80.Text = ""
        Me.Label80.Top = 4.23!
        Me.Label80.Width = 0.35!
        '
        'Label81
        '
        Me.Label81.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label81.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label81.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label81.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label81.Height = 0.18!
        Me.Label81.Left = 0.35!
        Me.Label81.Name = "Label81"
        Me.Label81.Style = "font-size: 8pt"
        Me.Label81.Text = "a) radniecīgo sabiedrību kapitālā"
        Me.Label81.Top = 4.23!
        Me.Label81.Width = 3.85!
        '
        'Label82
        '
        Me.Label82.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label82.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label82.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label82.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label82.Height = 0.18!
        Me.Label82.Left = 4.2!
        Me.Label82.Name = "Label82"
        Me.Label82.Style = "font-size: 8pt; text-align: center"
        Me.Label82.Text = "110"
        Me.Label82.Top = 4.23!
        Me.Label82.Width = 0.6!
        '
        'Label4
        '
        Me.Label4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Height = 0.18!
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
        Me.Label5.Height = 0.18!
        Me.Label5.Left = 6!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 8pt; text-align: right"
        Me.Label5.Text = ""
        Me.Label5.Top = 4.23!
        Me.Label5.Width = 1.2!
        '
        'Label83
        '
        Me.Label83.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label83.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label83.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label83.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label83.Height = 0.18!
        Me.Label83.Left = 0!
        Me.Label83.Name = "Label83"
        Me.Label83.Style = "font-size: 8pt; text-align: center"
        Me.Label83.Text = ""
        Me.Label83.Top = 4.41!
        Me.Label83.Width = 0.35!
        '
        'Label86
        '
        Me.Label86.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label86.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label86.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label86.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label86.Height = 0.18!
        Me.Label86.Left = 0.35!
        Me.Label86.Name = "Label86"
        Me.Label86.Style = "font-size: 8pt"
        Me.Label86.Text = "b) asociēto sabiedrību kapitālā"
        Me.Label86.Top = 4.41!
        Me.Label86.Width = 3.85!
        '
        'Label87
        '
        Me.Label87.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label87.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label87.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label87.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label87.Height = 0.18!
        Me.Label87.Left = 4.2!
        Me.Label87.Name = "Label87"
        Me.Label87.Style = "font-size: 8pt; text-align: center"
        Me.Label87.Text = "120"
        Me.Label87.Top = 4.41!
        Me.Label87.Width = 0.6!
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
        Me.Label6.Top = 4.41!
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
        Me.Label7.Top = 4.41!
        Me.Label7.Width = 1.2!
        '
        'Label156
        '
        Me.Label156.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Height = 0.18!
        Me.Label156.Left = 0!
        Me.Label156.Name = "Label156"
        Me.Label156.Style = "font-size: 8pt; text-align: center"
        Me.Label156.Text = ""
        Me.Label156.Top = 4.59!
        Me.Label156.Width = 0.35!
        '
        'Label159
        '
        Me.Label159.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Height = 0.18!
        Me.Label159.Left = 0.35!
        Me.Label159.Name = "Label159"
        Me.Label159.Style = "font-size: 8pt"
        Me.Label159.Text = "c) citu sabiedrību kapitālā"
        Me.Label159.Top = 4.59!
        Me.Label159.Width = 3.85!
        '
        'Label160
        '
        Me.Label160.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Height = 0.18!
        Me.Label160.Left = 4.2!
        Me.Label160.Name = "Label160"
        Me.Label160.Style = "font-size: 8pt; text-align: center"
        Me.Label160.Text = "130"
        Me.Label160.Top = 4.59!
        Me.Label160.Width = 0.6!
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
        Me.Label9.Top = 4.59!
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
        Me.Label10.Top = 4.59!
        Me.Label10.Width = 1.2!
        '
        'Label161
        '
        Me.Label161.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Height = 0.36!
        Me.Label161.Left = 0!
        Me.Label161.Name = "Label161"
        Me.Label161.Style = "font-size: 8pt; text-align: center"
        Me.Label161.Text = "9"
        Me.Label161.Top = 4.77!
        Me.Label161.Width = 0.35!
        '
        'Label162
        '
        Me.Label162.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Height = 0.36!
        Me.Label162.Left = 0.35!
        Me.Label162.Name = "Label162"
        Me.Label162.Style = "font-size: 8pt"
        Me.Label162.Text = "Ieņēmumi no pārējiem vērtspapīriem un aizdevumiem, kas veidojuši ilgtermiņa fin.ieguldījumus:"
        Me.Label162.Top = 4.77!
        Me.Label162.Width = 3.85!
        '
        'Label163
        '
        Me.Label163.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label163.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label163.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label163.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label163.Height = 0.36!
        Me.Label163.Left = 4.2!
        Me.Label163.Name = "Label163"
        Me.Label163.Style = "font-size: 8pt; text-align: center"
        Me.Label163.Text = "140"
        Me.Label163.Top = 4.77!
        Me.Label163.Width = 0.6!
        '
        'Label11
        '
        Me.Label11.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Height = 0.36!
        Me.Label11.Left = 4.8!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 8pt; text-align: right"
        Me.Label11.Text = ""
        Me.Label11.Top = 4.77!
        Me.Label11.Width = 1.2!
        '
        'Label12
        '
        Me.Label12.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label12.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label12.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label12.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label12.Height = 0.36!
        Me.Label12.Left = 6!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 8pt; text-align: right"
        Me.Label12.Text = ""
        Me.Label12.Top = 4.77!
        Me.Label12.Width = 1.2!
        '
        'Label165
        '
        Me.Label165.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Height = 0.18!
        Me.Label165.Left = 0!
        Me.Label165.Name = "Label165"
        Me.Label165.Style = "font-size: 8pt; text-align: center"
        Me.Label165.Text = ""
        Me.Label165.Top = 5.13!
        Me.Label165.Width = 0.35!
        '
        'Label166
        '
        Me.Label166.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Height = 0.18!
        Me.Label166.Left = 0.35!
        Me.Label166.Name = "Label166"
        Me.Label166.Style = "font-size: 8pt"
        Me.Label166.Text = "a) no radniecīgajām sabiedrībām"
        Me.Label166.Top = 5.13!
        Me.Label166.Width = 3.85!
        '
        'Label167
        '
        Me.Label167.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label167.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label167.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label167.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label167.Height = 0.18!
        Me.Label167.Left = 4.2!
        Me.Label167.Name = "Label167"
        Me.Label167.Style = "font-size: 8pt; text-align: center"
        Me.Label167.Text = "150"
        Me.Label167.Top = 5.13!
        Me.Label167.Width = 0.6!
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
        'Label168
        '
        Me.Label168.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Height = 0.36!
        Me.Label168.Left = 0!
        Me.Label168.Name = "Label168"
        Me.Label168.Style = "font-size: 8pt; text-align: center"
        Me.Label168.Text = ""
        Me.Label168.Top = 5.31!
        Me.Label168.Width = 0.35!
        '
        'Label171
        '
        Me.Label171.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Height = 0.36!
        Me.Label171.Left = 0.35!
        Me.Label171.Name = "Label171"
        Me.Label171.Style = "font-size: 8pt"
        Me.Label171.Text = "b) no asociētajām sabiedrībām un citām sabiedrībām, kā arī no vērtsp. un citiem ilgt.debitoriem"
        Me.Label171.Top = 5.31!
        Me.Label171.Width = 3.85!
        '
        'Label172
        '
        Me.Label172.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label172.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label172.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label172.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label172.Height = 0.36!
        Me.Label172.Left = 4.2!
        Me.Label172.Name = "Label172"
        Me.Label172.Style = "font-size: 8pt; text-align: center"
        Me.Label172.Text = "160"
        Me.Label172.Top = 5.31!
        Me.Label172.Width = 0.6!
        '
        'Label15
        '
        Me.Label15.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Height = 0.36!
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
        Me.Label16.Height = 0.36!
        Me.Label16.Left = 6!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-size: 8pt; text-align: right"
        Me.Label16.Text = ""
        Me.Label16.Top = 5.31!
        Me.Label16.Width = 1.2!
        '
        'Label174
        '
        Me.Label174.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Height = 0.18!
        Me.Label174.Left = 0!
        Me.Label174.Name = "Label174"
        Me.Label174.Style = "font-size: 8pt; text-align: center"
        Me.Label174.Text = "10"
        Me.Label174.Top = 5.67!
        Me.Label174.Width = 0.35!
        '
        'Label175
        '
        Me.Label175.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label175.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label175.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label175.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label175.Height = 0.18!
        Me.Label175.Left = 0.35!
        Me.Label175.Name = "Label175"
        Me.Label175.Style = "font-size: 8pt"
        Me.Label175.Text = "Pārējie procentu ieņēmumi un tamlīdzīgi ieņēmumi:"
        Me.Label175.Top = 5.67!
        Me.Label175.Width = 3.85!
        '
        'Label177
        '
        Me.Label177.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Height = 0.18!
        Me.Label177.Left = 4.2!
        Me.Label177.Name = "Label177"
        Me.Label177.Style = "font-size: 8pt; text-align: center"
        Me.Label177.Text = "170"
        Me.Label177.Top = 5.67!
        Me.Label177.Width = 0.6!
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
        Me.Label18.Top = 5.67!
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
        Me.Label19.Top = 5.67!
        Me.Label19.Width = 1.2!
        '
        'Label178
        '
        Me.Label178.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label178.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label178.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label178.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label178.Height = 0.18!
        Me.Label178.Left = 0!
        Me.Label178.Name = "Label178"
        Me.Label178.Style = "font-size: 8pt; text-align: center"
        Me.Label178.Text = ""
        Me.Label178.Top = 5.85!
        Me.Label178.Width = 0.35!
        '
        'Label180
        '
        Me.Label180.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Height = 0.18!
        Me.Label180.Left = 0.35!
        Me.Label180.Name = "Label180"
        Me.Label180.Style = "font-size: 8pt"
        Me.Label180.Text = "a) no radniecīgajām sabiedrībām"
        Me.Label180.Top = 5.85!
        Me.Label180.Width = 3.85!
        '
        'Label181
        '
        Me.Label181.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label181.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label181.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label181.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label181.Height = 0.18!
        Me.Label181.Left = 4.2!
        Me.Label181.Name = "Label181"
        Me.Label181.Style = "font-size: 8pt; text-align: center"
        Me.Label181.Text = "180"
        Me.Label181.Top = 5.85!
        Me.Label181.Width = 0.6!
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
        Me.Label22.Top = 5.85!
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
        Me.Label23.Top = 5.85!
        Me.Label23.Width = 1.2!
        '
        'Label183
        '
        Me.Label183.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label183.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label183.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label183.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label183.Height = 0.18!
        Me.Label183.Left = 0!
        Me.Label183.Name = "Label183"
        Me.Label183.Style = "font-size: 8pt; text-align: center"
        Me.Label183.Text = ""
        Me.Label183.Top = 6.03!
        Me.Label183.Width = 0.35!
        '
        'Label184
        '
        Me.Label184.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label184.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label184.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label184.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label184.Height = 0.18!
        Me.Label184.Left = 0.35!
        Me.Label184.Name = "Label184"
        Me.Label184.Style = "font-size: 8pt"
        Me.Label184.Text = "b) no citām personām"
        Me.Label184.Top = 6.03!
        Me.Label184.Width = 3.85!
        '
        'Label186
        '
        Me.Label186.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Height = 0.18!
        Me.Label186.Left = 4.2!
        Me.Label186.Name = "Label186"
        Me.Label186.Style = "font-size: 8pt; text-align: center"
        Me.Label186.Text = "190"
        Me.Label186.Top = 6.03!
        Me.Label186.Width = 0.6!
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
        Me.Label25.Top = 6.03!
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
        Me.Label26.Top = 6.03!
        Me.Label26.Width = 1.2!
        '
        'Label187
        '
        Me.Label187.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label187.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label187.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label187.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label187.Height = 0.36!
        Me.Label187.Left = 0!
        Me.Label187.Name = "Label187"
        Me.Label187.Style = "font-size: 8pt; text-align: center"
        Me.Label187.Text = "11"
        Me.Label187.Top = 6.21!
        Me.Label187.Width = 0.35!
        '
        'Label189
        '
        Me.Label189.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Height = 0.36!
        Me.Label189.Left = 0.35!
        Me.Label189.Name = "Label189"
        Me.Label189.Style = "font-size: 8pt"
        Me.Label189.Text = "Ilgtermiņa un īstermiņa finansu ieguldījumu vērtības samazinājuma korekcijas"
        Me.Label189.Top = 6.21!
        Me.Label189.Width = 3.85!
        '
        'Label190
        '
        Me.Label190.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label190.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label190.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label190.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label190.Height = 0.36!
        Me.Label190.Left = 4.2!
        Me.Label190.Name = "Label190"
        Me.Label190.Style = "font-size: 8pt; text-align: center"
        Me.Label190.Text = "200"
        Me.Label190.Top = 6.21!
        Me.Label190.Width = 0.6!
        '
        'Label29
        '
        Me.Label29.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Height = 0.36!
        Me.Label29.Left = 4.8!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 8pt; text-align: right"
        Me.Label29.Text = ""
        Me.Label29.Top = 6.21!
        Me.Label29.Width = 1.2!
        '
        'Label30
        '
        Me.Label30.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Height = 0.36!
        Me.Label30.Left = 6!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-size: 8pt; text-align: right"
        Me.Label30.Text = ""
        Me.Label30.Top = 6.21!
        Me.Label30.Width = 1.2!
        '
        'Label192
        '
        Me.Label192.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label192.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label192.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label192.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label192.Height = 0.18!
        Me.Label192.Left = 0!
        Me.Label192.Name = "Label192"
        Me.Label192.Style = "font-size: 8pt; text-align: center"
        Me.Label192.Text = "12"
        Me.Label192.Top = 6.57!
        Me.Label192.Width = 0.35!
        '
        'Label193
        '
        Me.Label193.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Height = 0.18!
        Me.Label193.Left = 0.35!
        Me.Label193.Name = "Label193"
        Me.Label193.Style = "font-size: 8pt"
        Me.Label193.Text = "Procentu maksājumi un tamlīdzīgas izmaksas:"
        Me.Label193.Top = 6.57!
        Me.Label193.Width = 3.85!
        '
        'Label194
        '
        Me.Label194.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Height = 0.18!
        Me.Label194.Left = 4.2!
        Me.Label194.Name = "Label194"
        Me.Label194.Style = "font-size: 8pt; text-align: center"
        Me.Label194.Text = "210"
        Me.Label194.Top = 6.57!
        Me.Label194.Width = 0.6!
        '
        'Label36
        '
        Me.Label36.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Height = 0.18!
        Me.Label36.Left = 4.8!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-size: 8pt; text-align: right"
        Me.Label36.Text = ""
        Me.Label36.Top = 6.57!
        Me.Label36.Width = 1.2!
        '
        'Label37
        '
        Me.Label37.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Height = 0.18!
        Me.Label37.Left = 6!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-size: 8pt; text-align: right"
        Me.Label37.Text = ""
        Me.Label37.Top = 6.57!
        Me.Label37.Width = 1.2!
        '
        'Label195
        '
        Me.Label195.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Height = 0.18!
        Me.Label195.Left = 0!
        Me.Label195.Name = "Label195"
        Me.Label195.Style = "font-size: 8pt; text-align: center"
        Me.Label195.Text = ""
        Me.Label195.Top = 6.75!
        Me.Label195.Width = 0.35!
        '
        'Label196
        '
        Me.Label196.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Height = 0.18!
        Me.Label196.Left = 0.35!
        Me.Label196.Name = "Label196"
        Me.Label196.Style = "font-size: 8pt"
        Me.Label196.Text = "a) no radniecīgajām sabiedrībām"
        Me.Label196.Top = 6.75!
        Me.Label196.Width = 3.85!
        '
        'Label198
        '
        Me.Label198.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Height = 0.18!
        Me.Label198.Left = 4.2!
        Me.Label198.Name = "Label198"
        Me.Label198.Style = "font-size: 8pt; text-align: center"
        Me.Label198.Text = "220"
        Me.Label198.Top = 6.75!
        Me.Label198.Width = 0.6!
        '
        'Label42
        '
        Me.Label42.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Height = 0.18!
        Me.Label42.Left = 4.8!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-size: 8pt; text-align: right"
        Me.Label42.Text = ""
        Me.Label42.Top = 6.75!
        Me.Label42.Width = 1.2!
        '
        'Label43
        '
        Me.Label43.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Height = 0.18!
        Me.Label43.Left = 6!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-size: 8pt; text-align: right"
        Me.Label43.Text = ""
        Me.Label43.Top = 6.75!
        Me.Label43.Width = 1.2!
        '
        'Label199
        '
        Me.Label199.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Height = 0.18!
        Me.Label199.Left = 0!
        Me.Label199.Name = "Label199"
        Me.Label199.Style = "font-size: 8pt; text-align: center"
        Me.Label199.Text = ""
        Me.Label199.Top = 6.93!
        Me.Label199.Width = 0.35!
        '
        'Label200
        '
        Me.Label200.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Height = 0.18!
        Me.Label200.Left = 0.35!
        Me.Label200.Name = "Label200"
        Me.Label200.Style = "font-size: 8pt"
        Me.Label200.Text = "b) no citām personām"
        Me.Label200.Top = 6.93!
        Me.Label200.Width = 3.85!
        '
        'Label201
        '
        Me.Label201.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label201.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label201.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label201.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label201.Height = 0.18!
        Me.Label201.Left = 4.2!
        Me.Label201.Name = "Label201"
        Me.Label201.Style = "font-size: 8pt; text-align: center"
        Me.Label201.Text = "230"
        Me.Label201.Top = 6.93!
        Me.Label201.Width = 0.6!
        '
        'Label48
        '
        Me.Label48.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Height = 0.18!
        Me.Label48.Left = 4.8!
        Me.Label48.Name = "Label48"
        Me.Label48.Style = "font-size: 8pt; text-align: right"
        Me.Label48.Text = ""
        Me.Label48.Top = 6.93!
        Me.Label48.Width = 1.2!
        '
        'Label49
        '
        Me.Label49.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Height = 0.18!
        Me.Label49.Left = 6!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "font-size: 8pt; text-align: right"
        Me.Label49.Text = ""
        Me.Label49.Top = 6.93!
        Me.Label49.Width = 1.2!
        '
        'Label202
        '
        Me.Label202.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Height = 0.18!
        Me.Label202.Left = 0!
        Me.Label202.Name = "Label202"
        Me.Label202.Style = "font-size: 8pt; text-align: center"
        Me.Label202.Text = "13"
        Me.Label202.Top = 7.11!
        Me.Label202.Width = 0.35!
        '
        'Label204
        '
        Me.Label204.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Height = 0.18!
        Me.Label204.Left = 0.35!
        Me.Label204.Name = "Label204"
        Me.Label204.Style = "font-size: 8pt"
        Me.Label204.Text = "Peļņa vai zaudējumi pirms UIN"
        Me.Label204.Top = 7.11!
        Me.Label204.Width = 3.85!
        '
        'Label205
        '
        Me.Label205.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label205.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label205.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label205.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label205.Height = 0.18!
        Me.Label205.Left = 4.2!
        Me.Label205.Name = "Label205"
        Me.Label205.Style = "font-size: 8pt; text-align: center"
        Me.Label205.Text = "240"
        Me.Label205.Top = 7.11!
        Me.Label205.Width = 0.6!
        '
        'Label54
        '
        Me.Label54.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Height = 0.18!
        Me.Label54.Left = 4.8!
        Me.Label54.Name = "Label54"
        Me.Label54.Style = "font-size: 8pt; text-align: right"
        Me.Label54.Text = ""
        Me.Label54.Top = 7.11!
        Me.Label54.Width = 1.2!
        '
        'Label55
        '
        Me.Label55.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Height = 0.18!
        Me.Label55.Left = 6!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-size: 8pt; text-align: right"
        Me.Label55.Text = ""
        Me.Label55.Top = 7.11!
        Me.Label55.Width = 1.2!
        '
        'Label206
        '
        Me.Label206.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Height = 0.18!
        Me.Label206.Left = 0!
        Me.Label206.Name = "Label206"
        Me.Label206.Style = "font-size: 8pt; text-align: center"
        Me.Label206.Text = "14"
        Me.Label206.Top = 7.29!
        Me.Label206.Width = 0.35!
        '
        'Label207
        '
        Me.Label207.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Height = 0.18!
        Me.Label207.Left = 0.35!
        Me.Label207.Name = "Label207"
        Me.Label207.Style = "font-size: 8pt"
        Me.Label207.Text = "Uzņēmumu ienākuma nodoklis par pārskata gadu"
        Me.Label207.Top = 7.29!
        Me.Label207.Width = 3.85!
        '
        'Label208
        '
        Me.Label208.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label208.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label208.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label208.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label208.Height = 0.18!
        Me.Label208.Left = 4.2!
        Me.Label208.Name = "Label208"
        Me.Label208.Style = "font-size: 8pt; text-align: center"
        Me.Label208.Text = "250"
        Me.Label208.Top = 7.29!
        Me.Label208.Width = 0.6!
        '
        'Label60
        '
        Me.Label60.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Height = 0.18!
        Me.Label60.Left = 4.8!
        Me.Label60.Name = "Label60"
        Me.Label60.Style = "font-size: 8pt; text-align: right"
        Me.Label60.Text = ""
        Me.Label60.Top = 7.29!
        Me.Label60.Width = 1.2!
        '
        'Label61
        '
        Me.Label61.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Height = 0.18!
        Me.Label61.Left = 6!
        Me.Label61.Name = "Label61"
        Me.Label61.Style = "font-size: 8pt; text-align: right"
        Me.Label61.Text = ""
        Me.Label61.Top = 7.29!
        Me.Label61.Width = 1.2!
        '
        'Label210
        '
        Me.Label210.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Height = 0.18!
        Me.Label210.Left = 0!
        Me.Label210.Name = "Label210"
        Me.Label210.Style = "font-size: 8pt; text-align: center"
        Me.Label210.Text = "15"
        Me.Label210.Top = 7.47!
        Me.Label210.Width = 0.35!
        '
        'Label211
        '
        Me.Label211.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label211.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label211.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label211.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label211.Height = 0.18!
        Me.Label211.Left = 0.35!
        Me.Label211.Name = "Label211"
        Me.Label211.Style = "font-size: 8pt"
        Me.Label211.Text = "Peļņa vai zaudējumi pēc UIN aprēķināšanas"
        Me.Label211.Top = 7.47!
        Me.Label211.Width = 3.85!
        '
        'Label213
        '
        Me.Label213.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Height = 0.18!
        Me.Label213.Left = 4.2!
        Me.Label213.Name = "Label213"
        Me.Label213.Style = "font-size: 8pt; text-align: center"
        Me.Label213.Text = "260"
        Me.Label213.Top = 7.47!
        Me.Label213.Width = 0.6!
        '
        'Label66
        '
        Me.Label66.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Height = 0.18!
        Me.Label66.Left = 4.8!
        Me.Label66.Name = "Label66"
        Me.Label66.Style = "font-size: 8pt; text-align: right"
        Me.Label66.Text = ""
        Me.Label66.Top = 7.47!
        Me.Label66.Width = 1.2!
        '
        'Label67
        '
        Me.Label67.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label67.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label67.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label67.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label67.Height = 0.18!
        Me.Label67.Left = 6!
        Me.Label67.Name = "Label67"
        Me.Label67.Style = "font-size: 8pt; text-align: right"
        Me.Label67.Text = ""
        Me.Label67.Top = 7.47!
        Me.Label67.Width = 1.2!
        '
        'Label214
        '
        Me.Label214.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label214.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label214.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label214.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label214.Height = 0.36!
        Me.Label214.Left = 0!
        Me.Label214.Name = "Label214"
        Me.Label214.Style = "font-size: 8pt; text-align: center"
        Me.Label214.Text = "16"
        Me.Label214.Top = 7.65!
        Me.Label214.Width = 0.35!
        '
        'Label215
        '
        Me.Label215.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Height = 0.36!
        Me.Label215.Left = 0.35!
        Me.Label215.Name = "Label215"
        Me.Label215.Style = "font-size: 8pt"
        Me.Label215.Text = "Ieņēmumi vai izmaksas no atliktā nodokļa aktīvu vai saistību atlikumu izmaiņām"
        Me.Label215.Top = 7.65!
        Me.Label215.Width = 3.85!
        '
        'Label216
        '
        Me.Label216.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Height = 0.36!
        Me.Label216.Left = 4.2!
        Me.Label216.Name = "Label216"
        Me.Label216.Style = "font-size: 8pt; text-align: center"
        Me.Label216.Text = "270"
        Me.Label216.Top = 7.65!
        Me.Label216.Width = 0.6!
        '
        'Label72
        '
        Me.Label72.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label72.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label72.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label72.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label72.Height = 0.36!
        Me.Label72.Left = 4.8!
        Me.Label72.Name = "Label72"
        Me.Label72.Style = "font-size: 8pt; text-align: right"
        Me.Label72.Text = ""
        Me.Label72.Top = 7.65!
        Me.Label72.Width = 1.2!
        '
        'Label73
        '
        Me.Label73.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label73.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label73.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label73.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label73.Height = 0.36!
        Me.Label73.Left = 6!
        Me.Label73.Name = "Label73"
        Me.Label73.Style = "font-size: 8pt; text-align: right"
        Me.Label73.Text = ""
        Me.Label73.Top = 7.65!
        Me.Label73.Width = 1.2!
        '
        'Label217
        '
        Me.Label217.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label217.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label217.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label217.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label217.Height = 0.18!
        Me.Label217.Left = 0!
        Me.Label217.Name = "Label217"
        Me.Label217.Style = "font-size: 8pt; text-align: center"
        Me.Label217.Text = "17"
        Me.Label217.Top = 8.01!
        Me.Label217.Width = 0.35!
        '
        'Label219
        '
        Me.Label219.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Height = 0.18!
        Me.Label219.Left = 0.35!
        Me.Label219.Name = "Label219"
        Me.Label219.Style = "font-size: 8pt"
        Me.Label219.Text = "Ārkārtas dividendes"
        Me.Label219.Top = 8.01!
        Me.Label219.Width = 3.85!
        '
        'Label220
        '
        Me.Label220.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Height = 0.18!
        Me.Label220.Left = 4.2!
        Me.Label220.Name = "Label220"
        Me.Label220.Style = "font-size: 8pt; text-align: center"
        Me.Label220.Text = "280"
        Me.Label220.Top = 8.01!
        Me.Label220.Width = 0.6!
        '
        'Label78
        '
        Me.Label78.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label78.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label78.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label78.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label78.Height = 0.18!
        Me.Label78.Left = 4.8!
        Me.Label78.Name = "Label78"
        Me.Label78.Style = "font-size: 8pt; text-align: right"
        Me.Label78.Text = ""
        Me.Label78.Top = 8.01!
        Me.Label78.Width = 1.2!
        '
        'Label79
        '
        Me.Label79.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label79.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label79.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label79.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label79.Height = 0.18!
        Me.Label79.Left = 6!
        Me.Label79.Name = "Label79"
        Me.Label79.Style = "font-size: 8pt; text-align: right"
        Me.Label79.Text = ""
        Me.Label79.Top = 8.01!
        Me.Label79.Width = 1.2!
        '
        'Label222
        '
        Me.Label222.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Height = 0.18!
        Me.Label222.Left = 0!
        Me.Label222.Name = "Label222"
        Me.Label222.Style = "font-size: 8pt; text-align: center"
        Me.Label222.Text = "18"
        Me.Label222.Top = 8.19!
        Me.Label222.Width = 0.35!
        '
        'Label223
        '
        Me.Label223.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label223.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label223.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label223.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label223.Height = 0.18!
        Me.Label223.Left = 0.35!
        Me.Label223.Name = "Label223"
        Me.Label223.Style = "font-size: 8pt"
        Me.Label223.Text = "Pārskata gada peļņa vai zaudējumi"
        Me.Label223.Top = 8.19!
        Me.Label223.Width = 3.85!
        '
        'Label224
        '
        Me.Label224.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Height = 0.18!
        Me.Label224.Left = 4.2!
        Me.Label224.Name = "Label224"
        Me.Label224.Style = "font-size: 8pt; text-align: center"
        Me.Label224.Text = "290"
        Me.Label224.Top = 8.19!
        Me.Label224.Width = 0.6!
        '
        'Label84
        '
        Me.Label84.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label84.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label84.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label84.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label84.Height = 0.18!
        Me.Label84.Left = 4.8!
        Me.Label84.Name = "Label84"
        Me.Label84.Style = "font-size: 8pt; text-align: right"
        Me.Label84.Text = ""
        Me.Label84.Top = 8.19!
        Me.Label84.Width = 1.2!
        '
        'Label85
        '
        Me.Label85.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label85.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label85.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label85.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label85.Height = 0.18!
        Me.Label85.Left = 6!
        Me.Label85.Name = "Label85"
        Me.Label85.Style = "font-size: 8pt; text-align: right"
        Me.Label85.Text = ""
        Me.Label85.Top = 8.19!
        Me.Label85.Width = 1.2!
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
        'arpar001v2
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
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label312, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label164, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label169, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label170, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label173, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label176, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label179, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label185, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label182, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label188, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label191, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label197, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label203, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label209, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label212, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label221, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label218, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label74, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label227, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label75, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label76, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label77, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label80, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label81, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label82, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label83, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label86, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label87, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label160, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label161, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label162, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label163, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label165, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label166, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label167, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label168, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label171, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label172, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label174, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label175, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label177, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label178, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label180, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label181, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label183, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label184, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label186, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label187, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label189, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label190, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label192, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label193, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label194, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label195, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label196, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label198, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label199, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label200, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label201, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label202, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label204, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label205, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label206, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label207, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label208, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label210, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label211, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label213, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label214, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label215, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label216, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label217, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label219, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label220, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label78, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label79, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label222, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label223, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label224, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label84, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label85, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label388, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
