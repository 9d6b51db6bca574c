<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class arbiedribas_bilance_2022
    Inherits GrapeCity.ActiveReports.SectionReport

    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label141 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label152 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label154 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label156 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label158 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label159 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label162 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label165 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label168 As GrapeCity.ActiveReports.SectionReportModel.Label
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
    Friend WithEvents Label203 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label204 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label207 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label209 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label210 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label212 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label213 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label218 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label220 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label221 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label227 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label228 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label229 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label231 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line85 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label285 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label286 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label287 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label292 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label294 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label295 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label301 As GrapeCity.ActiveReports.SectionReportModel.Label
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
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label73 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label74 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label75 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label76 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label77 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label78 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label79 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label80 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label81 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label82 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label83 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label84 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label96 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label389 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label390 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label391 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label392 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label393 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label394 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label395 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label396 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label397 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label398 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label399 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label400 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label401 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label402 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label403 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label404 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label405 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label406 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label407 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private Sub InitializeComponent()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label158 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label152 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label141 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label96 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label154 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label170 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label173 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label176 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label179 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label54 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label185 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label182 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label188 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label191 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label197 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label203 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label60 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label73 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label74 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label62 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label63 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label209 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label212 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label64 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label75 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label79 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label218 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label76 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label77 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label221 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label78 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label81 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label227 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label80 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label82 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label87 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label88 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label93 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label94 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label156 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label159 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label162 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label165 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label168 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label171 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label174 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label83 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label84 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label177 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label180 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label183 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label186 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label189 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label192 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label195 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label198 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label200 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label204 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label207 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label210 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label213 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label220 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label43 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label228 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label229 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label45 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label231 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label285 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label44 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label286 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label287 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label67 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label71 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label292 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label294 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label68 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label72 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label295 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label301 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label46 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label348 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label389 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label53 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label390 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label391 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label52 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label392 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label393 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label86 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label85 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label394 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label395 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label51 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label396 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label397 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label50 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label47 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label398 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label399 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label49 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label48 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label400 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label401 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label65 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label66 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label402 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label403 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label89 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label90 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label404 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label405 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label92 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label91 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label406 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label407 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label69 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label70 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label388 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label141, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label96, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label170, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label173, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label176, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label179, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label185, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label182, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label188, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label191, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label197, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label203, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label74, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label209, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label212, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label75, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label79, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label218, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label76, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label77, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label221, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label78, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label81, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label227, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label80, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label82, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label87, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label88, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label93, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label94, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label162, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label165, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label168, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label171, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label174, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label83, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label84, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label177, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label180, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label183, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label186, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label189, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label192, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label195, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label198, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label200, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label204, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label207, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label210, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label213, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label220, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label228, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label229, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label231, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label285, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label286, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label287, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label292, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label294, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label295, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label301, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label348, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label389, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label390, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label391, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label392, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label393, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label86, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label85, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label394, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label395, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label396, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label397, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label398, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label399, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label400, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label401, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label402, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label403, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label89, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label90, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label404, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label405, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label92, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label91, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label406, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label407, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label388, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label8, Me.Label158, Me.Label17, Me.Label152, Me.Label32, Me.Label141, Me.Label27, Me.Label96, Me.Label154, Me.Label20, Me.Label21, Me.Label23, Me.Label26, Me.Label28, Me.Label29, Me.Label30, Me.Label31, Me.Label33, Me.Label34, Me.Label170, Me.Label173, Me.Label35, Me.Label36, Me.Label176, Me.Label179, Me.Label54, Me.Label55, Me.Label185, Me.Label182, Me.Label56, Me.Label57, Me.Label188, Me.Label191, Me.Label58, Me.Label59, Me.Label197, Me.Label203, Me.Label60, Me.Label61, Me.Label73, Me.Label74, Me.Label62, Me.Label63, Me.Label209, Me.Label212, Me.Label64, Me.Label75, Me.Label79, Me.Label218, Me.Label76, Me.Label77, Me.Label221, Me.Label1, Me.Label78, Me.Label81, Me.Label227, Me.Label80, Me.Label82, Me.Label87, Me.Label2, Me.Label3, Me.Label88, Me.Label93, Me.Label4, Me.Label5, Me.Label94, Me.Label156, Me.Label6, Me.Label7, Me.Label159, Me.Label162, Me.Label9, Me.Label10, Me.Label165, Me.Label168, Me.Label11, Me.Label12, Me.Label171, Me.Label174, Me.Label83, Me.Label84, Me.Label177, Me.Label180, Me.Label13, Me.Label14, Me.Label183, Me.Label186, Me.Label15, Me.Label16, Me.Label189, Me.Label192, Me.Label18, Me.Label19, Me.Label195, Me.Label198, Me.Label200, Me.Label204, Me.Label207, Me.Label210, Me.Label41, Me.Label42, Me.Label213, Me.Label220, Me.Label40, Me.Label43, Me.Label228, Me.Label229, Me.Label39, Me.Label45, Me.Label231, Me.Label285, Me.Label38, Me.Label44, Me.Label286, Me.Label287, Me.Label67, Me.Label71, Me.Label292, Me.Label294, Me.Label68, Me.Label72, Me.Label295, Me.Label301, Me.Label37, Me.Label46, Me.Label348, Me.Label389, Me.Label53, Me.Label22, Me.Label390, Me.Label391, Me.Label52, Me.Label24, Me.Label392, Me.Label393, Me.Label86, Me.Label85, Me.Label394, Me.Label395, Me.Label51, Me.Label25, Me.Label396, Me.Label397, Me.Label50, Me.Label47, Me.Label398, Me.Label399, Me.Label49, Me.Label48, Me.Label400, Me.Label401, Me.Label65, Me.Label66, Me.Label402, Me.Label403, Me.Label89, Me.Label90, Me.Label404, Me.Label405, Me.Label92, Me.Label91, Me.Label406, Me.Label407, Me.Label69, Me.Label70})
        Me.Detail.Height = 8.97!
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
        'Label27
        '
        Me.Label27.Height = 0.3!
        Me.Label27.Left = 0!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 14pt; font-weight: bold; text-align: center"
        Me.Label27.Text = "Biedrības bilance"
        Me.Label27.Top = 0.81!
        Me.Label27.Width = 7.2!
        '
        'Label96
        '
        Me.Label96.Height = 0.2!
        Me.Label96.Left = 0!
        Me.Label96.Name = "Label96"
        Me.Label96.Style = "font-size: 9pt; text-align: center"
        Me.Label96.Text = ""
        Me.Label96.Top = 1.16!
        Me.Label96.Width = 7.2!
        '
        'Label154
        '
        Me.Label154.Height = 0.2!
        Me.Label154.Left = 0!
        Me.Label154.Name = "Label154"
        Me.Label154.Style = "font-size: 9pt"
        Me.Label154.Text = "Mērvienība: "
        Me.Label154.Top = 1.38!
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
        Me.Label20.Text = "Nr"
        Me.Label20.Top = 1.63!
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
        Me.Label21.Text = "Rādītāja nosaukums"
        Me.Label21.Top = 1.63!
        Me.Label21.Width = 4.45!
        '
        'Label23
        '
        Me.Label23.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Height = 0.4!
        Me.Label23.Left = 4.8!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label23.Text = "Pārskata gada beigās"
        Me.Label23.Top = 1.63!
        Me.Label23.Width = 1.2!
        '
        'Label26
        '
        Me.Label26.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Height = 0.4!
        Me.Label26.Left = 6!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label26.Text = "Pārskata gada sākumā"
        Me.Label26.Top = 1.63!
        Me.Label26.Width = 1.2!
        '
        'Label28
        '
        Me.Label28.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Height = 0.18!
        Me.Label28.Left = 0!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 8pt; text-align: center"
        Me.Label28.Text = ""
        Me.Label28.Top = 2.03!
        Me.Label28.Width = 0.35!
        '
        'Label29
        '
        Me.Label29.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Height = 0.18!
        Me.Label29.Left = 0.35!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 8pt"
        Me.Label29.Text = "AKTĪVS"
        Me.Label29.Top = 2.03!
        Me.Label29.Width = 4.45!
        '
        'Label30
        '
        Me.Label30.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Height = 0.18!
        Me.Label30.Left = 4.8!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-size: 8pt; text-align: right"
        Me.Label30.Text = ""
        Me.Label30.Top = 2.03!
        Me.Label30.Width = 1.2!
        '
        'Label31
        '
        Me.Label31.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Height = 0.18!
        Me.Label31.Left = 6!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 8pt; text-align: right"
        Me.Label31.Text = ""
        Me.Label31.Top = 2.03!
        Me.Label31.Width = 1.2!
        '
        'Label33
        '
        Me.Label33.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Height = 0.18!
        Me.Label33.Left = 0!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 8pt; text-align: center"
        Me.Label33.Text = ""
        Me.Label33.Top = 2.21!
        Me.Label33.Width = 0.35!
        '
        'Label34
        '
        Me.Label34.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Height = 0.18!
        Me.Label34.Left = 0.35!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 8pt"
        Me.Label34.Text = "Ilgtermiņa ieguldījumi"
        Me.Label34.Top = 2.21!
        Me.Label34.Width = 4.45!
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
        Me.Label170.Top = 2.21!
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
        Me.Label173.Top = 2.21!
        Me.Label173.Width = 1.2!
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
        Me.Label35.Text = "I"
        Me.Label35.Top = 2.39!
        Me.Label35.Width = 0.35!
        '
        'Label36
        '
        Me.Label36.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Height = 0.18!
        Me.Label36.Left = 0.35!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-size: 8pt"
        Me.Label36.Text = "Nemateriālie ieguldījumi"
        Me.Label36.Top = 2.39!
        Me.Label36.Width = 4.45!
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
        Me.Label176.Top = 2.39!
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
        Me.Label179.Top = 2.39!
        Me.Label179.Width = 1.2!
        '
        'Label54
        '
        Me.Label54.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Height = 0.18!
        Me.Label54.Left = 0!
        Me.Label54.Name = "Label54"
        Me.Label54.Style = "font-size: 8pt; text-align: center"
        Me.Label54.Text = "II"
        Me.Label54.Top = 2.57!
        Me.Label54.Width = 0.35!
        '
        'Label55
        '
        Me.Label55.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Height = 0.18!
        Me.Label55.Left = 0.35!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-size: 8pt"
        Me.Label55.Text = "Pamatlīzekļi"
        Me.Label55.Top = 2.57!
        Me.Label55.Width = 4.45!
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
        Me.Label185.Top = 2.57!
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
        Me.Label182.Top = 2.57!
        Me.Label182.Width = 1.2!
        '
        'Label56
        '
        Me.Label56.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Height = 0.18!
        Me.Label56.Left = 0!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "font-size: 8pt; text-align: center"
        Me.Label56.Text = ""
        Me.Label56.Top = 2.75!
        Me.Label56.Width = 0.35!
        '
        'Label57
        '
        Me.Label57.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Height = 0.18!
        Me.Label57.Left = 0.35!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = "font-size: 8pt"
        Me.Label57.Text = "1. Nekustamais īpašums"
        Me.Label57.Top = 2.75!
        Me.Label57.Width = 4.45!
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
        Me.Label188.Top = 2.75!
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
        Me.Label191.Top = 2.75!
        Me.Label191.Width = 1.2!
        '
        'Label58
        '
        Me.Label58.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Height = 0.18!
        Me.Label58.Left = 0!
        Me.Label58.Name = "Label58"
        Me.Label58.Style = "font-size: 8pt; text-align: center"
        Me.Label58.Text = ""
        Me.Label58.Top = 2.93!
        Me.Label58.Width = 0.35!
        '
        'Label59
        '
        Me.Label59.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Height = 0.18!
        Me.Label59.Left = 0.35!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "font-size: 8pt"
        Me.Label59.Text = "2. Pārējie pamatlīzekļi"
        Me.Label59.Top = 2.93!
        Me.Label59.Width = 4.45!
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
        Me.Label197.Top = 2.93!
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
        Me.Label203.Top = 2.93!
        Me.Label203.Width = 1.2!
        '
        'Label60
        '
        Me.Label60.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Height = 0.18!
        Me.Label60.Left = 0!
        Me.Label60.Name = "Label60"
        Me.Label60.Style = "font-size: 8pt; text-align: center"
        Me.Label60.Text = ""
        Me.Label60.Top = 3.11!
        Me.Label60.Width = 0.35!
        '
        'Label61
        '
        Me.Label61.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Height = 0.18!
        Me.Label61.Left = 0.35!
        Me.Label61.Name = "Label61"
        Me.Label61.Style = "font-size: 8pt"
        Me.Label61.Text = "3. Pamatlīdzekļu izveidošana un nepabeigto celtn.obj.izmaksas"
        Me.Label61.Top = 3.11!
        Me.Label61.Width = 4.45!
        '
        'Label73
        '
        Me.Label73.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label73.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label73.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label73.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label73.Height = 0.18!
        Me.Label73.Left = 4.8!
        Me.Label73.Name = "Label73"
        Me.Label73.Style = "font-size: 8pt; text-align: right"
        Me.Label73.Text = ""
        Me.Label73.Top = 3.11!
        Me.Label73.Width = 1.2!
        '
        'Label74
        '
        Me.Label74.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label74.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label74.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label74.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label74.Height = 0.18!
        Me.Label74.Left = 6!
        Me.Label74.Name = "Label74"
        Me.Label74.Style = "font-size: 8pt; text-align: right"
        Me.Label74.Text = ""
        Me.Label74.Top = 3.11!
        Me.Label74.Width = 1.2!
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
        Me.Label62.Text = "III"
        Me.Label62.Top = 3.29!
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
        Me.Label63.Text = "Ilgtermiņa finanšu ieguldījumi"
        Me.Label63.Top = 3.29!
        Me.Label63.Width = 4.45!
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
        Me.Label209.Top = 3.29!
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
        Me.Label212.Top = 3.29!
        Me.Label212.Width = 1.2!
        '
        'Label64
        '
        Me.Label64.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label64.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label64.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label64.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label64.Height = 0.18!
        Me.Label64.Left = 0!
        Me.Label64.Name = "Label64"
        Me.Label64.Style = "font-size: 8pt; text-align: center"
        Me.Label64.Text = ""
        Me.Label64.Top = 3.47!
        Me.Label64.Width = 0.35!
        '
        'Label75
        '
        Me.Label75.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label75.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label75.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label75.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label75.Height = 0.18!
        Me.Label75.Left = 0.35!
        Me.Label75.Name = "Label75"
        Me.Label75.Style = "font-size: 8pt"
        Me.Label75.Text = "1. Akcijas un daļas"
        Me.Label75.Top = 3.47!
        Me.Label75.Width = 4.45!
        '
        'Label79
        '
        Me.Label79.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label79.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label79.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label79.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label79.Height = 0.18!
        Me.Label79.Left = 4.8!
        Me.Label79.Name = "Label79"
        Me.Label79.Style = "font-size: 8pt; text-align: right"
        Me.Label79.Text = ""
        Me.Label79.Top = 3.47!
        Me.Label79.Width = 1.2!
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
        Me.Label218.Top = 3.47!
        Me.Label218.Width = 1.2!
        '
        'Label76
        '
        Me.Label76.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label76.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label76.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label76.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label76.Height = 0.18!
        Me.Label76.Left = 0!
        Me.Label76.Name = "Label76"
        Me.Label76.Style = "font-size: 8pt; text-align: center"
        Me.Label76.Text = ""
        Me.Label76.Top = 3.65!
        Me.Label76.Width = 0.35!
        '
        'Label77
        '
        Me.Label77.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label77.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label77.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label77.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label77.Height = 0.18!
        Me.Label77.Left = 0.35!
        Me.Label77.Name = "Label77"
        Me.Label77.Style = "font-size: 8pt"
        Me.Label77.Text = "2. Nākamo periodu izmaksas"
        Me.Label77.Top = 3.65!
        Me.Label77.Width = 4.45!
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
        Me.Label221.Top = 3.65!
        Me.Label221.Width = 1.2!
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
        Me.Label1.Top = 3.65!
        Me.Label1.Width = 1.2!
        '
        'Label78
        '
        Me.Label78.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label78.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label78.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label78.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label78.Height = 0.18!
        Me.Label78.Left = 0!
        Me.Label78.Name = "Label78"
        Me.Label78.Style = "font-size: 8pt; text-align: center"
        Me.Label78.Text = ""
        Me.Label78.Top = 3.83!
        Me.Label78.Width = 0.35!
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
        Me.Label81.Text = "3. Ilgtermiņa aizdevumi"
        Me.Label81.Top = 3.83!
        Me.Label81.Width = 4.45!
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
        Me.Label227.Top = 3.83!
        Me.Label227.Width = 1.2!
        '
        'Label80
        '
        Me.Label80.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label80.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label80.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label80.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label80.Height = 0.18!
        Me.Label80.Left = 6!
        Me.Label80.Name = "Label80"
        Me.Label80.Style = "font-size: 8pt; text-align: right"
        Me.Label80.Text = ""
        Me.Label80.Top = 3.83!
        Me.Label80.Width = 1.2!
        '
        'Label82
        '
        Me.Label82.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label82.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label82.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label82.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label82.Height = 0.18!
        Me.Label82.Left = 0!
        Me.Label82.Name = "Label82"
        Me.Label82.Style = "font-size: 8pt; text-align: center"
        Me.Label82.Text = ""
        Me.Label82.Top = 4.01!
        Me.Label82.Width = 0.35!
        '
        'Label87
        '
        Me.Label87.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label87.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label87.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label87.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label87.Height = 0.18!
        Me.Label87.Left = 0.35!
        Me.Label87.Name = "Label87"
        Me.Label87.Style = "font-size: 8pt"
        Me.Label87.Text = "Apgrozāmie līdzekļi"
        Me.Label87.Top = 4.01!
        Me.Label87.Width = 4.45!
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
        Me.Label2.Top = 4.01!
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
        Me.Label3.Top = 4.01!
        Me.Label3.Width = 1.2!
        '
        'Label88
        '
        Me.Label88.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label88.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label88.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label88.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label88.Height = 0.18!
        Me.Label88.Left = 0!
        Me.Label88.Name = "Label88"
        Me.Label88.Style = "font-size: 8pt; text-align: center"
        Me.Label88.Text = "I"
        Me.Label88.Top = 4.19!
        Me.Label88.Width = 0.35!
        '
        'Label93
        '
        Me.Label93.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label93.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label93.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label93.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label93.Height = 0.18!
        Me.Label93.Left = 0.35!
        Me.Label93.Name = "Label93"
        Me.Label93.Style = "font-size: 8pt"
        Me.Label93.Text = "Krājumi"
        Me.Label93.Top = 4.19!
        Me.Label93.Width = 4.45!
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
        Me.Label4.Top = 4.19!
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
        Me.Label5.Top = 4.19!
        Me.Label5.Width = 1.2!
        '
        'Label94
        '
        Me.Label94.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label94.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label94.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label94.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label94.Height = 0.18!
        Me.Label94.Left = 0!
        Me.Label94.Name = "Label94"
        Me.Label94.Style = "font-size: 8pt; text-align: center"
        Me.Label94.Text = ""
        Me.Label94.Top = 4.37!
        Me.Label94.Width = 0.35!
        '
        'Label156
        '
        Me.Label156.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Height = 0.18!
        Me.Label156.Left = 0.35!
        Me.Label156.Name = "Label156"
        Me.Label156.Style = "font-size: 8pt"
        Me.Label156.Text = "1. Materiāli"
        Me.Label156.Top = 4.37!
        Me.Label156.Width = 4.45!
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
        Me.Label6.Top = 4.37!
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
        Me.Label7.Top = 4.37!
        Me.Label7.Width = 1.2!
        '
        'Label159
        '
        Me.Label159.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Height = 0.18!
        Me.Label159.Left = 0!
        Me.Label159.Name = "Label159"
        Me.Label159.Style = "font-size: 8pt; text-align: center"
        Me.Label159.Text = ""
        Me.Label159.Top = 4.55!
        Me.Label159.Width = 0.35!
        '
        'Label162
        '
        Me.Label162.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Height = 0.18!
        Me.Label162.Left = 0.35!
        Me.Label162.Name = "Label162"
        Me.Label162.Style = "font-size: 8pt"
        Me.Label162.Text = "2. Preces"
        Me.Label162.Top = 4.55!
        Me.Label162.Width = 4.45!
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
        Me.Label9.Top = 4.55!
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
        Me.Label10.Top = 4.55!
        Me.Label10.Width = 1.2!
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
        Me.Label165.Text = "II"
        Me.Label165.Top = 4.73!
        Me.Label165.Width = 0.35!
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
        Me.Label168.Text = "Debitori"
        Me.Label168.Top = 4.73!
        Me.Label168.Width = 4.45!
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
        Me.Label11.Top = 4.73!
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
        Me.Label12.Top = 4.73!
        Me.Label12.Width = 1.2!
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
        Me.Label171.Text = "III"
        Me.Label171.Top = 4.91!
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
        Me.Label174.Text = "Nākamo periodu izmaksas"
        Me.Label174.Top = 4.91!
        Me.Label174.Width = 4.45!
        '
        'Label83
        '
        Me.Label83.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label83.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label83.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label83.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label83.Height = 0.18!
        Me.Label83.Left = 4.8!
        Me.Label83.Name = "Label83"
        Me.Label83.Style = "font-size: 8pt; text-align: right"
        Me.Label83.Text = ""
        Me.Label83.Top = 4.91!
        Me.Label83.Width = 1.2!
        '
        'Label84
        '
        Me.Label84.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label84.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label84.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label84.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label84.Height = 0.18!
        Me.Label84.Left = 6!
        Me.Label84.Name = "Label84"
        Me.Label84.Style = "font-size: 8pt; text-align: right"
        Me.Label84.Text = ""
        Me.Label84.Top = 4.91!
        Me.Label84.Width = 1.2!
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
        Me.Label177.Text = "IV"
        Me.Label177.Top = 5.09!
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
        Me.Label180.Text = "Vērtspapīri"
        Me.Label180.Top = 5.09!
        Me.Label180.Width = 4.45!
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
        Me.Label13.Top = 5.09!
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
        Me.Label14.Top = 5.09!
        Me.Label14.Width = 1.2!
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
        Me.Label183.Text = "V"
        Me.Label183.Top = 5.27!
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
        Me.Label186.Text = "Nauda"
        Me.Label186.Top = 5.27!
        Me.Label186.Width = 4.45!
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
        Me.Label15.Top = 5.27!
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
        Me.Label16.Top = 5.27!
        Me.Label16.Width = 1.2!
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
        Me.Label189.Top = 5.45!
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
        Me.Label192.Text = "AKTĪVS KOPĀ:"
        Me.Label192.Top = 5.45!
        Me.Label192.Width = 4.45!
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
        Me.Label18.Top = 5.45!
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
        Me.Label19.Top = 5.45!
        Me.Label19.Width = 1.2!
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
        Me.Label195.Top = 5.63!
        Me.Label195.Width = 0.35!
        '
        'Label198
        '
        Me.Label198.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Height = 0.18!
        Me.Label198.Left = 0.35!
        Me.Label198.Name = "Label198"
        Me.Label198.Style = "font-size: 8pt"
        Me.Label198.Text = "PASĪVS"
        Me.Label198.Top = 5.63!
        Me.Label198.Width = 4.45!
        '
        'Label200
        '
        Me.Label200.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Height = 0.18!
        Me.Label200.Left = 4.8!
        Me.Label200.Name = "Label200"
        Me.Label200.Style = "font-size: 8pt; text-align: right"
        Me.Label200.Text = ""
        Me.Label200.Top = 5.63!
        Me.Label200.Width = 1.2!
        '
        'Label204
        '
        Me.Label204.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Height = 0.18!
        Me.Label204.Left = 6!
        Me.Label204.Name = "Label204"
        Me.Label204.Style = "font-size: 8pt; text-align: right"
        Me.Label204.Text = ""
        Me.Label204.Top = 5.63!
        Me.Label204.Width = 1.2!
        '
        'Label207
        '
        Me.Label207.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Height = 0.18!
        Me.Label207.Left = 0!
        Me.Label207.Name = "Label207"
        Me.Label207.Style = "font-size: 8pt; text-align: center"
        Me.Label207.Text = "I"
        Me.Label207.Top = 5.81!
        Me.Label207.Width = 0.35!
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
        Me.Label210.Text = "Fondi"
        Me.Label210.Top = 5.81!
        Me.Label210.Width = 4.45!
        '
        'Label41
        '
        Me.Label41.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Height = 0.18!
        Me.Label41.Left = 4.8!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-size: 8pt; text-align: right"
        Me.Label41.Text = ""
        Me.Label41.Top = 5.81!
        Me.Label41.Width = 1.2!
        '
        'Label42
        '
        Me.Label42.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Height = 0.18!
        Me.Label42.Left = 6!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-size: 8pt; text-align: right"
        Me.Label42.Text = ""
        Me.Label42.Top = 5.81!
        Me.Label42.Width = 1.2!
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
        Me.Label213.Text = ""
        Me.Label213.Top = 5.99!
        Me.Label213.Width = 0.35!
        '
        'Label220
        '
        Me.Label220.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Height = 0.18!
        Me.Label220.Left = 0.35!
        Me.Label220.Name = "Label220"
        Me.Label220.Style = "font-size: 8pt"
        Me.Label220.Text = "1. Pamatfonds"
        Me.Label220.Top = 5.99!
        Me.Label220.Width = 4.45!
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
        Me.Label40.Top = 5.99!
        Me.Label40.Width = 1.2!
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
        Me.Label43.Top = 5.99!
        Me.Label43.Width = 1.2!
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
        Me.Label228.Text = ""
        Me.Label228.Top = 6.17!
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
        Me.Label229.Text = "2. Mērķfondi"
        Me.Label229.Top = 6.17!
        Me.Label229.Width = 4.45!
        '
        'Label39
        '
        Me.Label39.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Height = 0.18!
        Me.Label39.Left = 4.8!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-size: 8pt; text-align: right"
        Me.Label39.Text = ""
        Me.Label39.Top = 6.17!
        Me.Label39.Width = 1.2!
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
        Me.Label45.Top = 6.17!
        Me.Label45.Width = 1.2!
        '
        'Label231
        '
        Me.Label231.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Height = 0.18!
        Me.Label231.Left = 0!
        Me.Label231.Name = "Label231"
        Me.Label231.Style = "font-size: 8pt; text-align: center"
        Me.Label231.Text = ""
        Me.Label231.Top = 6.35!
        Me.Label231.Width = 0.35!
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
        Me.Label285.Text = "3. Rezerves fonds"
        Me.Label285.Top = 6.35!
        Me.Label285.Width = 4.45!
        '
        'Label38
        '
        Me.Label38.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Height = 0.18!
        Me.Label38.Left = 4.8!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-size: 8pt; text-align: right"
        Me.Label38.Text = ""
        Me.Label38.Top = 6.35!
        Me.Label38.Width = 1.2!
        '
        'Label44
        '
        Me.Label44.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Height = 0.18!
        Me.Label44.Left = 6!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-size: 8pt; text-align: right"
        Me.Label44.Text = ""
        Me.Label44.Top = 6.35!
        Me.Label44.Width = 1.2!
        '
        'Label286
        '
        Me.Label286.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Height = 0.18!
        Me.Label286.Left = 0!
        Me.Label286.Name = "Label286"
        Me.Label286.Style = "font-size: 8pt; text-align: center"
        Me.Label286.Text = ""
        Me.Label286.Top = 6.53!
        Me.Label286.Width = 0.35!
        '
        'Label287
        '
        Me.Label287.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Height = 0.18!
        Me.Label287.Left = 0.35!
        Me.Label287.Name = "Label287"
        Me.Label287.Style = "font-size: 8pt"
        Me.Label287.Text = "3.1. Iepriekšējo gadu rezerves fonds"
        Me.Label287.Top = 6.53!
        Me.Label287.Width = 4.45!
        '
        'Label67
        '
        Me.Label67.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label67.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label67.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label67.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label67.Height = 0.18!
        Me.Label67.Left = 4.8!
        Me.Label67.Name = "Label67"
        Me.Label67.Style = "font-size: 8pt; text-align: right"
        Me.Label67.Text = ""
        Me.Label67.Top = 6.53!
        Me.Label67.Width = 1.2!
        '
        'Label71
        '
        Me.Label71.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label71.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label71.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label71.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label71.Height = 0.18!
        Me.Label71.Left = 6!
        Me.Label71.Name = "Label71"
        Me.Label71.Style = "font-size: 8pt; text-align: right"
        Me.Label71.Text = ""
        Me.Label71.Top = 6.53!
        Me.Label71.Width = 1.2!
        '
        'Label292
        '
        Me.Label292.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label292.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label292.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label292.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label292.Height = 0.18!
        Me.Label292.Left = 0!
        Me.Label292.Name = "Label292"
        Me.Label292.Style = "font-size: 8pt; text-align: center"
        Me.Label292.Text = ""
        Me.Label292.Top = 6.71!
        Me.Label292.Width = 0.35!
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
        Me.Label294.Text = "3.2. Pārskata gada rezerves fonds"
        Me.Label294.Top = 6.71!
        Me.Label294.Width = 4.45!
        '
        'Label68
        '
        Me.Label68.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label68.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label68.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label68.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label68.Height = 0.18!
        Me.Label68.Left = 4.8!
        Me.Label68.Name = "Label68"
        Me.Label68.Style = "font-size: 8pt; text-align: right"
        Me.Label68.Text = ""
        Me.Label68.Top = 6.71!
        Me.Label68.Width = 1.2!
        '
        'Label72
        '
        Me.Label72.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label72.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label72.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label72.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label72.Height = 0.18!
        Me.Label72.Left = 6!
        Me.Label72.Name = "Label72"
        Me.Label72.Style = "font-size: 8pt; text-align: right"
        Me.Label72.Text = ""
        Me.Label72.Top = 6.71!
        Me.Label72.Width = 1.2!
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
        Me.Label295.Text = "II"
        Me.Label295.Top = 6.89!
        Me.Label295.Width = 0.35!
        '
        'Label301
        '
        Me.Label301.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label301.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label301.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label301.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label301.Height = 0.18!
        Me.Label301.Left = 0.35!
        Me.Label301.Name = "Label301"
        Me.Label301.Style = "font-size: 8pt"
        Me.Label301.Text = "Ilgtermiņa kreditori"
        Me.Label301.Top = 6.89!
        Me.Label301.Width = 4.45!
        '
        'Label37
        '
        Me.Label37.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Height = 0.18!
        Me.Label37.Left = 4.8!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-size: 8pt; text-align: right"
        Me.Label37.Text = ""
        Me.Label37.Top = 6.89!
        Me.Label37.Width = 1.2!
        '
        'Label46
        '
        Me.Label46.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Height = 0.18!
        Me.Label46.Left = 6!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-size: 8pt; text-align: right"
        Me.Label46.Text = ""
        Me.Label46.Top = 6.89!
        Me.Label46.Width = 1.2!
        '
        'Label348
        '
        Me.Label348.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label348.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label348.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label348.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label348.Height = 0.18!
        Me.Label348.Left = 0!
        Me.Label348.Name = "Label348"
        Me.Label348.Style = "font-size: 8pt; text-align: center"
        Me.Label348.Text = ""
        Me.Label348.Top = 7.07!
        Me.Label348.Width = 0.35!
        '
        'Label389
        '
        Me.Label389.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label389.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label389.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label389.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label389.Height = 0.18!
        Me.Label389.Left = 0.35!
        Me.Label389.Name = "Label389"
        Me.Label389.Style = "font-size: 8pt"
        Me.Label389.Text = "1. Ilgtermiņa aizņēmumi no kredītiestādēm"
        Me.Label389.Top = 7.07!
        Me.Label389.Width = 4.45!
        '
        'Label53
        '
        Me.Label53.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Height = 0.18!
        Me.Label53.Left = 4.8!
        Me.Label53.Name = "Label53"
        Me.Label53.Style = "font-size: 8pt; text-align: right"
        Me.Label53.Text = ""
        Me.Label53.Top = 7.07!
        Me.Label53.Width = 1.2!
        '
        'Label22
        '
        Me.Label22.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Height = 0.18!
        Me.Label22.Left = 6!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 8pt; text-align: right"
        Me.Label22.Text = ""
        Me.Label22.Top = 7.07!
        Me.Label22.Width = 1.2!
        '
        'Label390
        '
        Me.Label390.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label390.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label390.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label390.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label390.Height = 0.18!
        Me.Label390.Left = 0!
        Me.Label390.Name = "Label390"
        Me.Label390.Style = "font-size: 8pt; text-align: center"
        Me.Label390.Text = ""
        Me.Label390.Top = 7.25!
        Me.Label390.Width = 0.35!
        '
        'Label391
        '
        Me.Label391.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label391.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label391.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label391.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label391.Height = 0.18!
        Me.Label391.Left = 0.35!
        Me.Label391.Name = "Label391"
        Me.Label391.Style = "font-size: 8pt"
        Me.Label391.Text = "2. Citi aizņēmumi"
        Me.Label391.Top = 7.25!
        Me.Label391.Width = 4.45!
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
        Me.Label52.Top = 7.25!
        Me.Label52.Width = 1.2!
        '
        'Label24
        '
        Me.Label24.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Height = 0.18!
        Me.Label24.Left = 6!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-size: 8pt; text-align: right"
        Me.Label24.Text = ""
        Me.Label24.Top = 7.25!
        Me.Label24.Width = 1.2!
        '
        'Label392
        '
        Me.Label392.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label392.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label392.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label392.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label392.Height = 0.18!
        Me.Label392.Left = 0!
        Me.Label392.Name = "Label392"
        Me.Label392.Style = "font-size: 8pt; text-align: center"
        Me.Label392.Text = ""
        Me.Label392.Top = 7.43!
        Me.Label392.Width = 0.35!
        '
        'Label393
        '
        Me.Label393.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label393.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label393.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label393.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label393.Height = 0.18!
        Me.Label393.Left = 0.35!
        Me.Label393.Name = "Label393"
        Me.Label393.Style = "font-size: 8pt"
        Me.Label393.Text = "3. Nākamo periodu ieņēmumi"
        Me.Label393.Top = 7.43!
        Me.Label393.Width = 4.45!
        '
        'Label86
        '
        Me.Label86.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label86.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label86.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label86.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label86.Height = 0.18!
        Me.Label86.Left = 4.8!
        Me.Label86.Name = "Label86"
        Me.Label86.Style = "font-size: 8pt; text-align: right"
        Me.Label86.Text = ""
        Me.Label86.Top = 7.43!
        Me.Label86.Width = 1.2!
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
        Me.Label85.Top = 7.43!
        Me.Label85.Width = 1.2!
        '
        'Label394
        '
        Me.Label394.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label394.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label394.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label394.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label394.Height = 0.18!
        Me.Label394.Left = 0!
        Me.Label394.Name = "Label394"
        Me.Label394.Style = "font-size: 8pt; text-align: center"
        Me.Label394.Text = "III"
        Me.Label394.Top = 7.61!
        Me.Label394.Width = 0.35!
        '
        'Label395
        '
        Me.Label395.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label395.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label395.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label395.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label395.Height = 0.18!
        Me.Label395.Left = 0.35!
        Me.Label395.Name = "Label395"
        Me.Label395.Style = "font-size: 8pt"
        Me.Label395.Text = "Īstermiņa kreditori"
        Me.Label395.Top = 7.61!
        Me.Label395.Width = 4.45!
        '
        'Label51
        '
        Me.Label51.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Height = 0.18!
        Me.Label51.Left = 4.8!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "font-size: 8pt; text-align: right"
        Me.Label51.Text = ""
        Me.Label51.Top = 7.61!
        Me.Label51.Width = 1.2!
        '
        'Label25
        '
        Me.Label25.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Height = 0.18!
        Me.Label25.Left = 6!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 8pt; text-align: right"
        Me.Label25.Text = ""
        Me.Label25.Top = 7.61!
        Me.Label25.Width = 1.2!
        '
        'Label396
        '
        Me.Label396.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label396.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label396.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label396.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label396.Height = 0.18!
        Me.Label396.Left = 0!
        Me.Label396.Name = "Label396"
        Me.Label396.Style = "font-size: 8pt; text-align: center"
        Me.Label396.Text = ""
        Me.Label396.Top = 7.79!
        Me.Label396.Width = 0.35!
        '
        'Label397
        '
        Me.Label397.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label397.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label397.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label397.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label397.Height = 0.18!
        Me.Label397.Left = 0.35!
        Me.Label397.Name = "Label397"
        Me.Label397.Style = "font-size: 8pt"
        Me.Label397.Text = "1. Īstermiņa aizņēmumi no kredītiestādēm"
        Me.Label397.Top = 7.79!
        Me.Label397.Width = 4.45!
        '
        'Label50
        '
        Me.Label50.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Height = 0.18!
        Me.Label50.Left = 4.8!
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "font-size: 8pt; text-align: right"
        Me.Label50.Text = ""
        Me.Label50.Top = 7.79!
        Me.Label50.Width = 1.2!
        '
        'Label47
        '
        Me.Label47.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Height = 0.18!
        Me.Label47.Left = 6!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "font-size: 8pt; text-align: right"
        Me.Label47.Text = ""
        Me.Label47.Top = 7.79!
        Me.Label47.Width = 1.2!
        '
        'Label398
        '
        Me.Label398.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label398.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label398.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label398.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label398.Height = 0.18!
        Me.Label398.Left = 0!
        Me.Label398.Name = "Label398"
        Me.Label398.Style = "font-size: 8pt; text-align: center"
        Me.Label398.Text = ""
        Me.Label398.Top = 7.97!
        Me.Label398.Width = 0.35!
        '
        'Label399
        '
        Me.Label399.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label399.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label399.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label399.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label399.Height = 0.18!
        Me.Label399.Left = 0.35!
        Me.Label399.Name = "Label399"
        Me.Label399.Style = "font-size: 8pt"
        Me.Label399.Text = "2. Nodokļi un valsts sociālās apdrošināšanas obligātās iemaksas"
        Me.Label399.Top = 7.97!
        Me.Label399.Width = 4.45!
        '
        'Label49
        '
        Me.Label49.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Height = 0.18!
        Me.Label49.Left = 4.8!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "font-size: 8pt; text-align: right"
        Me.Label49.Text = ""
        Me.Label49.Top = 7.97!
        Me.Label49.Width = 1.2!
        '
        'Label48
        '
        Me.Label48.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Height = 0.18!
        Me.Label48.Left = 6!
        Me.Label48.Name = "Label48"
        Me.Label48.Style = "font-size: 8pt; text-align: right"
        Me.Label48.Text = ""
        Me.Label48.Top = 7.97!
        Me.Label48.Width = 1.2!
        '
        'Label400
        '
        Me.Label400.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label400.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label400.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label400.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label400.Height = 0.18!
        Me.Label400.Left = 0!
        Me.Label400.Name = "Label400"
        Me.Label400.Style = "font-size: 8pt; text-align: center"
        Me.Label400.Text = ""
        Me.Label400.Top = 8.15!
        Me.Label400.Width = 0.35!
        '
        'Label401
        '
        Me.Label401.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label401.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label401.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label401.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label401.Height = 0.18!
        Me.Label401.Left = 0.35!
        Me.Label401.Name = "Label401"
        Me.Label401.Style = "font-size: 8pt"
        Me.Label401.Text = "3. Nākamo periodu ieņēmumi"
        Me.Label401.Top = 8.15!
        Me.Label401.Width = 4.45!
        '
        'Label65
        '
        Me.Label65.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label65.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label65.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label65.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label65.Height = 0.18!
        Me.Label65.Left = 4.8!
        Me.Label65.Name = "Label65"
        Me.Label65.Style = "font-size: 8pt; text-align: right"
        Me.Label65.Text = ""
        Me.Label65.Top = 8.15!
        Me.Label65.Width = 1.2!
        '
        'Label66
        '
        Me.Label66.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Height = 0.18!
        Me.Label66.Left = 6!
        Me.Label66.Name = "Label66"
        Me.Label66.Style = "font-size: 8pt; text-align: right"
        Me.Label66.Text = ""
        Me.Label66.Top = 8.15!
        Me.Label66.Width = 1.2!
        '
        'Label402
        '
        Me.Label402.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label402.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label402.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label402.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label402.Height = 0.18!
        Me.Label402.Left = 0!
        Me.Label402.Name = "Label402"
        Me.Label402.Style = "font-size: 8pt; text-align: center"
        Me.Label402.Text = ""
        Me.Label402.Top = 8.33!
        Me.Label402.Width = 0.35!
        '
        'Label403
        '
        Me.Label403.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label403.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label403.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label403.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label403.Height = 0.18!
        Me.Label403.Left = 0.35!
        Me.Label403.Name = "Label403"
        Me.Label403.Style = "font-size: 8pt"
        Me.Label403.Text = "4. Pārējie kreditori"
        Me.Label403.Top = 8.33!
        Me.Label403.Width = 4.45!
        '
        'Label89
        '
        Me.Label89.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label89.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label89.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label89.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label89.Height = 0.18!
        Me.Label89.Left = 4.8!
        Me.Label89.Name = "Label89"
        Me.Label89.Style = "font-size: 8pt; text-align: right"
        Me.Label89.Text = ""
        Me.Label89.Top = 8.33!
        Me.Label89.Width = 1.2!
        '
        'Label90
        '
        Me.Label90.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label90.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label90.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label90.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label90.Height = 0.18!
        Me.Label90.Left = 6!
        Me.Label90.Name = "Label90"
        Me.Label90.Style = "font-size: 8pt; text-align: right"
        Me.Label90.Text = ""
        Me.Label90.Top = 8.33!
        Me.Label90.Width = 1.2!
        '
        'Label404
        '
        Me.Label404.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label404.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label404.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label404.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label404.Height = 0.18!
        Me.Label404.Left = 0!
        Me.Label404.Name = "Label404"
        Me.Label404.Style = "font-size: 8pt; text-align: center"
        Me.Label404.Text = "IV"
        Me.Label404.Top = 8.51!
        Me.Label404.Width = 0.35!
        '
        'Label405
        '
        Me.Label405.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label405.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label405.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label405.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label405.Height = 0.18!
        Me.Label405.Left = 0.35!
        Me.Label405.Name = "Label405"
        Me.Label405.Style = "font-size: 8pt"
        Me.Label405.Text = "Naudas maksājumi uzkrājumu fondā"
        Me.Label405.Top = 8.51!
        Me.Label405.Width = 4.45!
        '
        'Label92
        '
        Me.Label92.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label92.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label92.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label92.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label92.Height = 0.18!
        Me.Label92.Left = 4.8!
        Me.Label92.Name = "Label92"
        Me.Label92.Style = "font-size: 8pt; text-align: right"
        Me.Label92.Text = ""
        Me.Label92.Top = 8.51!
        Me.Label92.Width = 1.2!
        '
        'Label91
        '
        Me.Label91.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label91.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label91.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label91.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label91.Height = 0.18!
        Me.Label91.Left = 6!
        Me.Label91.Name = "Label91"
        Me.Label91.Style = "font-size: 8pt; text-align: right"
        Me.Label91.Text = ""
        Me.Label91.Top = 8.51!
        Me.Label91.Width = 1.2!
        '
        'Label406
        '
        Me.Label406.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label406.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label406.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label406.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label406.Height = 0.18!
        Me.Label406.Left = 0!
        Me.Label406.Name = "Label406"
        Me.Label406.Style = "font-size: 8pt; text-align: center"
        Me.Label406.Text = ""
        Me.Label406.Top = 8.69!
        Me.Label406.Width = 0.35!
        '
        'Label407
        '
        Me.Label407.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label407.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label407.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label407.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label407.Height = 0.18!
        Me.Label407.Left = 0.35!
        Me.Label407.Name = "Label407"
        Me.Label407.Style = "font-size: 8pt"
        Me.Label407.Text = "PASĪVS KOPĀ:"
        Me.Label407.Top = 8.69!
        Me.Label407.Width = 4.45!
        '
        'Label69
        '
        Me.Label69.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label69.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label69.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label69.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label69.Height = 0.18!
        Me.Label69.Left = 4.8!
        Me.Label69.Name = "Label69"
        Me.Label69.Style = "font-size: 8pt; text-align: right"
        Me.Label69.Text = ""
        Me.Label69.Top = 8.69!
        Me.Label69.Width = 1.2!
        '
        'Label70
        '
        Me.Label70.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label70.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label70.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label70.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label70.Height = 0.18!
        Me.Label70.Left = 6!
        Me.Label70.Name = "Label70"
        Me.Label70.Style = "font-size: 8pt; text-align: right"
        Me.Label70.Text = ""
        Me.Label70.Top = 8.69!
        Me.Label70.Width = 1.2!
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
        'arbiedribas_bilance_2022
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
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label96, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label170, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label173, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label176, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label179, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label185, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label182, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label188, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label191, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label197, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label203, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label74, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label209, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label212, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label75, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label79, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label218, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label76, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label77, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label221, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label78, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label81, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label227, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label80, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label82, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label87, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label88, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label93, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label94, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label162, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label165, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label168, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label171, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label174, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label83, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label84, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label177, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label180, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label183, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label186, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label189, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label192, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label195, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label198, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label200, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label204, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label207, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label210, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label213, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label220, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label228, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label229, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label231, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label285, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label286, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label287, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label292, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label294, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label295, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label301, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label348, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label389, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label390, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label391, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label392, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label393, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label86, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label85, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label394, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label395, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label396, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label397, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label398, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label399, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label400, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label401, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label402, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label403, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label89, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label90, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label404, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label405, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label92, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label91, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label406, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label407, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label388, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
