<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arpar011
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
    Friend WithEvents Label162 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label164 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label165 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label166 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label168 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label169 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label170 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label171 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label173 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label174 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label176 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label177 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label179 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label180 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label182 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label183 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label185 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label186 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label188 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label189 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label191 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label192 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label195 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label197 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label198 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label200 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label201 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label203 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label204 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label207 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label209 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label210 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label212 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label213 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label216 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label217 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label218 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label219 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label220 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label221 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label222 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label225 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label226 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label227 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label228 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label229 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label231 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line85 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label285 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label286 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label287 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label288 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label289 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label292 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label293 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label294 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label295 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label296 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label297 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label301 As GrapeCity.ActiveReports.SectionReportModel.Label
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
    Friend WithEvents Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label50 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label53 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label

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
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label312 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label154 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label164 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label169 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label170 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label173 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label43 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label46 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label176 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label179 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label47 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label50 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label185 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label182 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label51 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label54 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label188 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label191 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label197 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label203 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label155 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label209 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label212 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label156 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label159 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label221 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label218 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label162 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label165 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label227 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label166 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label168 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label171 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label174 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label177 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label180 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label183 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label186 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label189 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label192 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label195 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label198 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label200 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label201 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label204 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label207 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label210 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label213 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label216 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label217 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label219 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label220 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label222 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label225 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label226 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label228 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label229 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label231 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label285 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label286 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label44 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label45 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label287 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label288 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label48 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label49 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label289 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label292 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label52 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label53 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label293 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label294 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label295 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label296 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label60 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label()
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
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label312, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label164, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label169, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label170, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label173, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label176, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label179, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label185, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label182, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label188, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label191, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label197, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label203, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label155, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label209, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label212, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label221, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label218, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label162, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label165, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label227, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label166, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label168, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label171, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label174, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label177, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label180, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label183, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label186, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label189, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label192, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label195, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label198, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label200, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label201, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label204, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label207, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label210, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label213, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label216, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label217, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label219, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label220, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label222, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label225, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label226, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label228, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label229, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label231, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label285, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label286, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label287, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label288, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label289, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label292, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label293, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label294, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label295, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label296, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label388, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label8, Me.Label158, Me.Label17, Me.Label152, Me.Label32, Me.Label141, Me.Label24, Me.Label130, Me.Label20, Me.Label312, Me.Label154, Me.Label21, Me.Label29, Me.Label30, Me.Label34, Me.Label35, Me.Label38, Me.Label164, Me.Label169, Me.Label39, Me.Label42, Me.Label170, Me.Label173, Me.Label43, Me.Label46, Me.Label176, Me.Label179, Me.Label47, Me.Label50, Me.Label185, Me.Label182, Me.Label51, Me.Label54, Me.Label188, Me.Label191, Me.Label55, Me.Label58, Me.Label197, Me.Label203, Me.Label59, Me.Label155, Me.Label209, Me.Label212, Me.Label156, Me.Label159, Me.Label221, Me.Label218, Me.Label162, Me.Label165, Me.Label227, Me.Label1, Me.Label166, Me.Label168, Me.Label2, Me.Label3, Me.Label171, Me.Label174, Me.Label4, Me.Label5, Me.Label177, Me.Label180, Me.Label6, Me.Label7, Me.Label183, Me.Label186, Me.Label9, Me.Label10, Me.Label189, Me.Label192, Me.Label11, Me.Label12, Me.Label195, Me.Label198, Me.Label13, Me.Label14, Me.Label200, Me.Label201, Me.Label15, Me.Label16, Me.Label204, Me.Label207, Me.Label18, Me.Label19, Me.Label210, Me.Label213, Me.Label22, Me.Label23, Me.Label216, Me.Label217, Me.Label25, Me.Label26, Me.Label219, Me.Label220, Me.Label27, Me.Label28, Me.Label222, Me.Label225, Me.Label31, Me.Label33, Me.Label226, Me.Label228, Me.Label36, Me.Label37, Me.Label229, Me.Label231, Me.Label40, Me.Label41, Me.Label285, Me.Label286, Me.Label44, Me.Label45, Me.Label287, Me.Label288, Me.Label48, Me.Label49, Me.Label289, Me.Label292, Me.Label52, Me.Label53, Me.Label293, Me.Label294, Me.Label56, Me.Label57, Me.Label295, Me.Label296, Me.Label60, Me.Label61})
        Me.Detail.Height = 7.93!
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
        'Label20
        '
        Me.Label20.Height = 0.3!
        Me.Label20.Left = 0!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 14pt; font-weight: bold; text-align: center"
        Me.Label20.Text = "Peļņas vai zaudējumu aprēķins"
        Me.Label20.Top = 1.03!
        Me.Label20.Width = 7.2!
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
        'Label21
        '
        Me.Label21.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Height = 0.4!
        Me.Label21.Left = 0!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label21.Text = "N"
        Me.Label21.Top = 1.85!
        Me.Label21.Width = 0.35!
        '
        'Label29
        '
        Me.Label29.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Height = 0.4!
        Me.Label29.Left = 0.35!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label29.Text = "Rādītāja nosaukums"
        Me.Label29.Top = 1.85!
        Me.Label29.Width = 4.45!
        '
        'Label30
        '
        Me.Label30.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Height = 0.4!
        Me.Label30.Left = 4.8!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label30.Text = "Pārskata perioda beigās"
        Me.Label30.Top = 1.85!
        Me.Label30.Width = 1.2!
        '
        'Label34
        '
        Me.Label34.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Height = 0.4!
        Me.Label34.Left = 6!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label34.Text = "Iepriekšējā pārskata perioda beigās"
        Me.Label34.Top = 1.85!
        Me.Label34.Width = 1.2!
        '
        'Label35
        '
        Me.Label35.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Height = 0.18!
        Me.Label35.Left = 0!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-size: 8pt; text-align: center"
        Me.Label35.Text = "1"
        Me.Label35.Top = 2.25!
        Me.Label35.Width = 0.35!
        '
        'Label38
        '
        Me.Label38.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Height = 0.18!
        Me.Label38.Left = 0.35!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-size: 8pt"
        Me.Label38.Text = "Neto apgrozījums"
        Me.Label38.Top = 2.25!
        Me.Label38.Width = 4.45!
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
        Me.Label39.Text = "2"
        Me.Label39.Top = 2.43!
        Me.Label39.Width = 0.35!
        '
        'Label42
        '
        Me.Label42.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Height = 0.18!
        Me.Label42.Left = 0.35!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-size: 8pt"
        Me.Label42.Text = "Gatavās produkcijas un nepabeigto ražojumu krājumu izmaiņas"
        Me.Label42.Top = 2.43!
        Me.Label42.Width = 4.45!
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
        'Label43
        '
        Me.Label43.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Height = 0.18!
        Me.Label43.Left = 0!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-size: 8pt; text-align: center"
        Me.Label43.Text = "3"
        Me.Label43.Top = 2.61!
        Me.Label43.Width = 0.35!
        '
        'Label46
        '
        Me.Label46.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Height = 0.18!
        Me.Label46.Left = 0.35!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-size: 8pt"
        Me.Label46.Text = "Uz pašu ilgtermiņa ieguldījumiem attiecinātās (kapitalizētās) izmaksas"
        Me.Label46.Top = 2.61!
        Me.Label46.Width = 4.45!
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
        Me.Label47.Height = 0.18!
        Me.Label47.Left = 0!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "font-size: 8pt; text-align: center"
        Me.Label47.Text = "4"
        Me.Label47.Top = 2.79!
        Me.Label47.Width = 0.35!
        '
        'Label50
        '
        Me.Label50.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Height = 0.18!
        Me.Label50.Left = 0.35!
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "font-size: 8pt"
        Me.Label50.Text = "Pārējie saimnieciskās darbības ieņēmumi"
        Me.Label50.Top = 2.79!
        Me.Label50.Width = 4.45!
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
        'Label51
        '
        Me.Label51.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Height = 0.18!
        Me.Label51.Left = 0!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "font-size: 8pt; text-align: center"
        Me.Label51.Text = "5"
        Me.Label51.Top = 2.97!
        Me.Label51.Width = 0.35!
        '
        'Label54
        '
        Me.Label54.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Height = 0.18!
        Me.Label54.Left = 0.35!
        Me.Label54.Name = "Label54"
        Me.Label54.Style = "font-size: 8pt"
        Me.Label54.Text = "Materiālu izmaksas"
        Me.Label54.Top = 2.97!
        Me.Label54.Width = 4.45!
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
        'Label55
        '
        Me.Label55.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Height = 0.18!
        Me.Label55.Left = 0!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-size: 8pt; text-align: center"
        Me.Label55.Text = ""
        Me.Label55.Top = 3.15!
        Me.Label55.Width = 0.35!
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
        Me.Label58.Text = "a) izejvielu un palīgmateriālu izmaksas"
        Me.Label58.Top = 3.15!
        Me.Label58.Width = 4.45!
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
        'Label59
        '
        Me.Label59.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Height = 0.18!
        Me.Label59.Left = 0!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "font-size: 8pt; text-align: center"
        Me.Label59.Text = ""
        Me.Label59.Top = 3.33!
        Me.Label59.Width = 0.35!
        '
        'Label155
        '
        Me.Label155.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label155.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label155.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label155.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label155.Height = 0.18!
        Me.Label155.Left = 0.35!
        Me.Label155.Name = "Label155"
        Me.Label155.Style = "font-size: 8pt"
        Me.Label155.Text = "b) pārējās ārējās izmaksas"
        Me.Label155.Top = 3.33!
        Me.Label155.Width = 4.45!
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
        Me.Label156.Text = "6"
        Me.Label156.Top = 3.51!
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
        Me.Label159.Text = "Personāla izmaksas"
        Me.Label159.Top = 3.51!
        Me.Label159.Width = 4.45!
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
        'Label162
        '
        Me.Label162.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Height = 0.18!
        Me.Label162.Left = 0!
        Me.Label162.Name = "Label162"
        Me.Label162.Style = "font-size: 8pt; text-align: center"
        Me.Label162.Text = ""
        Me.Label162.Top = 3.69!
        Me.Label162.Width = 0.35!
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
        Me.Label165.Text = "a) atlīdzība par darbu"
        Me.Label165.Top = 3.69!
        Me.Label165.Width = 4.45!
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
        Me.Label227.Top = 3.69!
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
        Me.Label1.Top = 3.69!
        Me.Label1.Width = 1.2!
        '
        'Label166
        '
        Me.Label166.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Height = 0.18!
        Me.Label166.Left = 0!
        Me.Label166.Name = "Label166"
        Me.Label166.Style = "font-size: 8pt; text-align: center"
        Me.Label166.Text = ""
        Me.Label166.Top = 3.87!
        Me.Label166.Width = 0.35!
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
        Me.Label168.Text = "b) pensijas no sabiedrības līdzekļiem"
        Me.Label168.Top = 3.87!
        Me.Label168.Width = 4.45!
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
        Me.Label2.Top = 3.87!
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
        Me.Label3.Top = 3.87!
        Me.Label3.Width = 1.2!
        '
        'Label171
        '
        Me.Label171.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Height = 0.18!
        Me.Label171.Left = 0!
        Me.Label171.Name = "Label171"
        Me.Label171.Style = "font-size: 8pt; text-align: center"
        Me.Label171.Text = ""
        Me.Label171.Top = 4.05!
        Me.Label171.Width = 0.35!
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
        Me.Label174.Text = "c) valsts sociālās apdrošināšanas obligātās iemaksas"
        Me.Label174.Top = 4.05!
        Me.Label174.Width = 4.45!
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
        Me.Label4.Top = 4.05!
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
        Me.Label5.Top = 4.05!
        Me.Label5.Width = 1.2!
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
        Me.Label177.Text = ""
        Me.Label177.Top = 4.23!
        Me.Label177.Width = 0.35!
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
        Me.Label180.Text = "d) pārējās sociālās nodrošināšanas izmaksas"
        Me.Label180.Top = 4.23!
        Me.Label180.Width = 4.45!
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
        Me.Label6.Top = 4.23!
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
        Me.Label7.Top = 4.23!
        Me.Label7.Width = 1.2!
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
        Me.Label183.Text = "7"
        Me.Label183.Top = 4.41!
        Me.Label183.Width = 0.35!
        '
        'Label186
        '
        Me.Label186.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Height = 0.18!
        Me.Label186.Left = 0.35!
        Me.Label186.Name = "Label186"
        Me.Label186.Style = "font-size: 8pt"
        Me.Label186.Text = "Līdzekļu un vērtību norakstīšana"
        Me.Label186.Top = 4.41!
        Me.Label186.Width = 4.45!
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
        Me.Label9.Top = 4.41!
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
        Me.Label10.Top = 4.41!
        Me.Label10.Width = 1.2!
        '
        'Label189
        '
        Me.Label189.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Height = 0.18!
        Me.Label189.Left = 0!
        Me.Label189.Name = "Label189"
        Me.Label189.Style = "font-size: 8pt; text-align: center"
        Me.Label189.Text = ""
        Me.Label189.Top = 4.59!
        Me.Label189.Width = 0.35!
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
        Me.Label192.Text = "a) pamatlīdzekļu un nemateriālo ieguldījumu nolietojums un norakstīšana"
        Me.Label192.Top = 4.59!
        Me.Label192.Width = 4.45!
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
        Me.Label11.Top = 4.59!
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
        Me.Label12.Top = 4.59!
        Me.Label12.Width = 1.2!
        '
        'Label195
        '
        Me.Label195.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Height = 0.36!
        Me.Label195.Left = 0!
        Me.Label195.Name = "Label195"
        Me.Label195.Style = "font-size: 8pt; text-align: center"
        Me.Label195.Text = ""
        Me.Label195.Top = 4.77!
        Me.Label195.Width = 0.35!
        '
        'Label198
        '
        Me.Label198.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Height = 0.36!
        Me.Label198.Left = 0.35!
        Me.Label198.Name = "Label198"
        Me.Label198.Style = "font-size: 8pt"
        Me.Label198.Text = "b) apgrozāmo līdzekļu vērtības norakstīšana virs normālajiem norakstījumiem"
        Me.Label198.Top = 4.77!
        Me.Label198.Width = 4.45!
        '
        'Label13
        '
        Me.Label13.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Height = 0.36!
        Me.Label13.Left = 4.8!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-size: 8pt; text-align: right"
        Me.Label13.Text = ""
        Me.Label13.Top = 4.77!
        Me.Label13.Width = 1.2!
        '
        'Label14
        '
        Me.Label14.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label14.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label14.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label14.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label14.Height = 0.36!
        Me.Label14.Left = 6!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 8pt; text-align: right"
        Me.Label14.Text = ""
        Me.Label14.Top = 4.77!
        Me.Label14.Width = 1.2!
        '
        'Label200
        '
        Me.Label200.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Height = 0.18!
        Me.Label200.Left = 0!
        Me.Label200.Name = "Label200"
        Me.Label200.Style = "font-size: 8pt; text-align: center"
        Me.Label200.Text = "8"
        Me.Label200.Top = 5.13!
        Me.Label200.Width = 0.35!
        '
        'Label201
        '
        Me.Label201.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label201.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label201.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label201.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label201.Height = 0.18!
        Me.Label201.Left = 0.35!
        Me.Label201.Name = "Label201"
        Me.Label201.Style = "font-size: 8pt"
        Me.Label201.Text = "Pārējās saimnieciskās darbības izmaksas"
        Me.Label201.Top = 5.13!
        Me.Label201.Width = 4.45!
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
        Me.Label15.Top = 5.13!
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
        Me.Label16.Top = 5.13!
        Me.Label16.Width = 1.2!
        '
        'Label204
        '
        Me.Label204.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Height = 0.18!
        Me.Label204.Left = 0!
        Me.Label204.Name = "Label204"
        Me.Label204.Style = "font-size: 8pt; text-align: center"
        Me.Label204.Text = "9"
        Me.Label204.Top = 5.31!
        Me.Label204.Width = 0.35!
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
        Me.Label207.Text = "Ieņēmumi no līzdalības koncerna meitas un asociēto sabiedrību kapitālos"
        Me.Label207.Top = 5.31!
        Me.Label207.Width = 4.45!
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
        Me.Label18.Top = 5.31!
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
        Me.Label19.Top = 5.31!
        Me.Label19.Width = 1.2!
        '
        'Label210
        '
        Me.Label210.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Height = 0.36!
        Me.Label210.Left = 0!
        Me.Label210.Name = "Label210"
        Me.Label210.Style = "font-size: 8pt; text-align: center"
        Me.Label210.Text = "10"
        Me.Label210.Top = 5.49!
        Me.Label210.Width = 0.35!
        '
        'Label213
        '
        Me.Label213.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Height = 0.36!
        Me.Label213.Left = 0.35!
        Me.Label213.Name = "Label213"
        Me.Label213.Style = "font-size: 8pt"
        Me.Label213.Text = "Ieņēmumi no vērtspapīriem un aizdevumiem, kas veidojuši ilgtermiņa ieguldījumus"
        Me.Label213.Top = 5.49!
        Me.Label213.Width = 4.45!
        '
        'Label22
        '
        Me.Label22.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Height = 0.36!
        Me.Label22.Left = 4.8!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 8pt; text-align: right"
        Me.Label22.Text = ""
        Me.Label22.Top = 5.49!
        Me.Label22.Width = 1.2!
        '
        'Label23
        '
        Me.Label23.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Height = 0.36!
        Me.Label23.Left = 6!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 8pt; text-align: right"
        Me.Label23.Text = ""
        Me.Label23.Top = 5.49!
        Me.Label23.Width = 1.2!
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
        Me.Label216.Text = "11"
        Me.Label216.Top = 5.85!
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
        Me.Label217.Text = "Pārējie procentu ieņēmumi un tamlīdzīgi ieņēmumi"
        Me.Label217.Top = 5.85!
        Me.Label217.Width = 4.45!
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
        'Label219
        '
        Me.Label219.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Height = 0.36!
        Me.Label219.Left = 0!
        Me.Label219.Name = "Label219"
        Me.Label219.Style = "font-size: 8pt; text-align: center"
        Me.Label219.Text = "12"
        Me.Label219.Top = 6.03!
        Me.Label219.Width = 0.35!
        '
        'Label220
        '
        Me.Label220.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Height = 0.36!
        Me.Label220.Left = 0.35!
        Me.Label220.Name = "Label220"
        Me.Label220.Style = "font-size: 8pt"
        Me.Label220.Text = "Ilgtermiņa finanšu ieguldījumu un īstermiņa vērtspapīru vērtības norakstīšana"
        Me.Label220.Top = 6.03!
        Me.Label220.Width = 4.45!
        '
        'Label27
        '
        Me.Label27.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Height = 0.36!
        Me.Label27.Left = 4.8!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 8pt; text-align: right"
        Me.Label27.Text = ""
        Me.Label27.Top = 6.03!
        Me.Label27.Width = 1.2!
        '
        'Label28
        '
        Me.Label28.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Height = 0.36!
        Me.Label28.Left = 6!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 8pt; text-align: right"
        Me.Label28.Text = ""
        Me.Label28.Top = 6.03!
        Me.Label28.Width = 1.2!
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
        Me.Label222.Text = "13"
        Me.Label222.Top = 6.39!
        Me.Label222.Width = 0.35!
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
        Me.Label225.Text = "Procentu maksājumi un tamlīdzīgas izmaksas"
        Me.Label225.Top = 6.39!
        Me.Label225.Width = 4.45!
        '
        'Label31
        '
        Me.Label31.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Height = 0.18!
        Me.Label31.Left = 4.8!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 8pt; text-align: right"
        Me.Label31.Text = ""
        Me.Label31.Top = 6.39!
        Me.Label31.Width = 1.2!
        '
        'Label33
        '
        Me.Label33.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Height = 0.18!
        Me.Label33.Left = 6!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 8pt; text-align: right"
        Me.Label33.Text = ""
        Me.Label33.Top = 6.39!
        Me.Label33.Width = 1.2!
        '
        'Label226
        '
        Me.Label226.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label226.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label226.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label226.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label226.Height = 0.18!
        Me.Label226.Left = 0!
        Me.Label226.Name = "Label226"
        Me.Label226.Style = "font-size: 8pt; text-align: center"
        Me.Label226.Text = "14"
        Me.Label226.Top = 6.57!
        Me.Label226.Width = 0.35!
        '
        'Label228
        '
        Me.Label228.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Height = 0.18!
        Me.Label228.Left = 0.35!
        Me.Label228.Name = "Label228"
        Me.Label228.Style = "font-size: 8pt"
        Me.Label228.Text = "Peļņa vai zaudējumi pirms ārkārtas posteņiem un nodokļiem"
        Me.Label228.Top = 6.57!
        Me.Label228.Width = 4.45!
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
        'Label229
        '
        Me.Label229.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label229.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label229.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label229.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label229.Height = 0.18!
        Me.Label229.Left = 0!
        Me.Label229.Name = "Label229"
        Me.Label229.Style = "font-size: 8pt; text-align: center"
        Me.Label229.Text = "15"
        Me.Label229.Top = 6.75!
        Me.Label229.Width = 0.35!
        '
        'Label231
        '
        Me.Label231.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Height = 0.18!
        Me.Label231.Left = 0.35!
        Me.Label231.Name = "Label231"
        Me.Label231.Style = "font-size: 8pt"
        Me.Label231.Text = "Ārkārtas ieņēmumi"
        Me.Label231.Top = 6.75!
        Me.Label231.Width = 4.45!
        '
        'Label40
        '
        Me.Label40.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Height = 0.18!
        Me.Label40.Left = 4.8!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-size: 8pt; text-align: right"
        Me.Label40.Text = ""
        Me.Label40.Top = 6.75!
        Me.Label40.Width = 1.2!
        '
        'Label41
        '
        Me.Label41.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Height = 0.18!
        Me.Label41.Left = 6!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-size: 8pt; text-align: right"
        Me.Label41.Text = ""
        Me.Label41.Top = 6.75!
        Me.Label41.Width = 1.2!
        '
        'Label285
        '
        Me.Label285.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Height = 0.18!
        Me.Label285.Left = 0!
        Me.Label285.Name = "Label285"
        Me.Label285.Style = "font-size: 8pt; text-align: center"
        Me.Label285.Text = "16"
        Me.Label285.Top = 6.93!
        Me.Label285.Width = 0.35!
        '
        'Label286
        '
        Me.Label286.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Height = 0.18!
        Me.Label286.Left = 0.35!
        Me.Label286.Name = "Label286"
        Me.Label286.Style = "font-size: 8pt"
        Me.Label286.Text = "Ārkārtas izmaksas"
        Me.Label286.Top = 6.93!
        Me.Label286.Width = 4.45!
        '
        'Label44
        '
        Me.Label44.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Height = 0.18!
        Me.Label44.Left = 4.8!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-size: 8pt; text-align: right"
        Me.Label44.Text = ""
        Me.Label44.Top = 6.93!
        Me.Label44.Width = 1.2!
        '
        'Label45
        '
        Me.Label45.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Height = 0.18!
        Me.Label45.Left = 6!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-size: 8pt; text-align: right"
        Me.Label45.Text = ""
        Me.Label45.Top = 6.93!
        Me.Label45.Width = 1.2!
        '
        'Label287
        '
        Me.Label287.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Height = 0.18!
        Me.Label287.Left = 0!
        Me.Label287.Name = "Label287"
        Me.Label287.Style = "font-size: 8pt; text-align: center"
        Me.Label287.Text = "17"
        Me.Label287.Top = 7.11!
        Me.Label287.Width = 0.35!
        '
        'Label288
        '
        Me.Label288.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label288.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label288.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label288.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label288.Height = 0.18!
        Me.Label288.Left = 0.35!
        Me.Label288.Name = "Label288"
        Me.Label288.Style = "font-size: 8pt"
        Me.Label288.Text = "Peļņa vai zaudējumi pirms nodokļiem"
        Me.Label288.Top = 7.11!
        Me.Label288.Width = 4.45!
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
        Me.Label48.Top = 7.11!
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
        Me.Label49.Top = 7.11!
        Me.Label49.Width = 1.2!
        '
        'Label289
        '
        Me.Label289.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label289.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label289.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label289.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label289.Height = 0.18!
        Me.Label289.Left = 0!
        Me.Label289.Name = "Label289"
        Me.Label289.Style = "font-size: 8pt; text-align: center"
        Me.Label289.Text = "18"
        Me.Label289.Top = 7.29!
        Me.Label289.Width = 0.35!
        '
        'Label292
        '
        Me.Label292.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label292.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label292.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label292.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label292.Height = 0.18!
        Me.Label292.Left = 0.35!
        Me.Label292.Name = "Label292"
        Me.Label292.Style = "font-size: 8pt"
        Me.Label292.Text = "Uzņēmumu ienākuma nodoklis par pārskata gadu"
        Me.Label292.Top = 7.29!
        Me.Label292.Width = 4.45!
        '
        'Label52
        '
        Me.Label52.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Height = 0.18!
        Me.Label52.Left = 4.8!
        Me.Label52.Name = "Label52"
        Me.Label52.Style = "font-size: 8pt; text-align: right"
        Me.Label52.Text = ""
        Me.Label52.Top = 7.29!
        Me.Label52.Width = 1.2!
        '
        'Label53
        '
        Me.Label53.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Height = 0.18!
        Me.Label53.Left = 6!
        Me.Label53.Name = "Label53"
        Me.Label53.Style = "font-size: 8pt; text-align: right"
        Me.Label53.Text = ""
        Me.Label53.Top = 7.29!
        Me.Label53.Width = 1.2!
        '
        'Label293
        '
        Me.Label293.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label293.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label293.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label293.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label293.Height = 0.18!
        Me.Label293.Left = 0!
        Me.Label293.Name = "Label293"
        Me.Label293.Style = "font-size: 8pt; text-align: center"
        Me.Label293.Text = "19"
        Me.Label293.Top = 7.47!
        Me.Label293.Width = 0.35!
        '
        'Label294
        '
        Me.Label294.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label294.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label294.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label294.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label294.Height = 0.18!
        Me.Label294.Left = 0.35!
        Me.Label294.Name = "Label294"
        Me.Label294.Style = "font-size: 8pt"
        Me.Label294.Text = "Pārējie nodokļi"
        Me.Label294.Top = 7.47!
        Me.Label294.Width = 4.45!
        '
        'Label56
        '
        Me.Label56.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Height = 0.18!
        Me.Label56.Left = 4.8!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "font-size: 8pt; text-align: right"
        Me.Label56.Text = ""
        Me.Label56.Top = 7.47!
        Me.Label56.Width = 1.2!
        '
        'Label57
        '
        Me.Label57.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Height = 0.18!
        Me.Label57.Left = 6!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = "font-size: 8pt; text-align: right"
        Me.Label57.Text = ""
        Me.Label57.Top = 7.47!
        Me.Label57.Width = 1.2!
        '
        'Label295
        '
        Me.Label295.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label295.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label295.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label295.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label295.Height = 0.18!
        Me.Label295.Left = 0!
        Me.Label295.Name = "Label295"
        Me.Label295.Style = "font-size: 8pt; text-align: center"
        Me.Label295.Text = "20"
        Me.Label295.Top = 7.65!
        Me.Label295.Width = 0.35!
        '
        'Label296
        '
        Me.Label296.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label296.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label296.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label296.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label296.Height = 0.18!
        Me.Label296.Left = 0.35!
        Me.Label296.Name = "Label296"
        Me.Label296.Style = "font-size: 8pt"
        Me.Label296.Text = "Pārskata gada peļņa vai zaudējumi"
        Me.Label296.Top = 7.65!
        Me.Label296.Width = 4.45!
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
        Me.Label60.Top = 7.65!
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
        Me.Label61.Top = 7.65!
        Me.Label61.Width = 1.2!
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
        'arpar011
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
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label312, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label164, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label169, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label170, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label173, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label176, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label179, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label185, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label182, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label188, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label191, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label197, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label203, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label155, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label209, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label212, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label221, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label218, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label162, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label165, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label227, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label166, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label168, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label171, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label174, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label177, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label180, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label183, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label186, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label189, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label192, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label195, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label198, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label200, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label201, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label204, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label207, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label210, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label213, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label216, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label217, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label219, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label220, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label222, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label225, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label226, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label228, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label229, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label231, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label285, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label286, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label287, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label288, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label289, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label292, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label293, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label294, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label295, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label296, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label388, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
