Partial Public Class arbiedribas_ienizdp_2022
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
    Friend WithEvents Label218 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label219 As GrapeCity.ActiveReports.SectionReportModel.Label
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
    Friend WithEvents Label293 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label294 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label295 As GrapeCity.ActiveReports.SectionReportModel.Label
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
    Private WithEvents Label389 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label390 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label391 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label392 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label393 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label394 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label395 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private Sub InitializeComponent()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label158 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label152 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label141 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label312 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label154 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label164 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label169 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label170 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label173 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label176 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label179 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label49 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label185 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label182 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label50 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label53 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label188 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label191 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label54 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label156 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label159 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label162 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label197 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label203 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label165 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label166 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label209 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label212 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label168 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label171 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label174 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label177 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label180 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label183 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label186 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label189 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label227 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label192 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label195 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label198 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label200 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label201 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label204 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label207 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label210 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label213 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label218 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label219 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label220 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label52 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label51 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label221 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label228 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label229 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label231 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label285 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label286 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label287 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label292 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label43 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label44 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label293 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label294 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label45 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label46 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label295 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label301 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label47 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label48 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label348 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label389 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label390 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label391 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label392 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label393 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label394 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label395 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label388 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label141, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label312, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label164, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label169, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label170, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label173, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label176, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label179, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label185, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label182, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label188, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label191, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label162, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label197, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label203, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label165, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label166, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label209, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label212, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label168, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label171, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label174, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label177, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label180, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label183, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label186, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label189, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label227, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label192, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label195, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label198, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label200, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label201, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label204, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label207, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label210, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label213, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label218, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label219, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label220, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label221, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label228, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label229, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label231, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label285, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label286, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label287, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label292, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label293, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label294, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label295, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label301, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label348, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label389, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label390, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label391, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label392, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label393, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label394, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label395, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label388, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label8, Me.Label158, Me.Label17, Me.Label152, Me.Label32, Me.Label141, Me.Label20, Me.Label312, Me.Label154, Me.Label21, Me.Label22, Me.Label25, Me.Label26, Me.Label29, Me.Label30, Me.Label164, Me.Label169, Me.Label31, Me.Label33, Me.Label170, Me.Label173, Me.Label35, Me.Label36, Me.Label176, Me.Label179, Me.Label37, Me.Label49, Me.Label185, Me.Label182, Me.Label50, Me.Label53, Me.Label188, Me.Label191, Me.Label54, Me.Label156, Me.Label23, Me.Label24, Me.Label159, Me.Label162, Me.Label197, Me.Label203, Me.Label165, Me.Label166, Me.Label209, Me.Label212, Me.Label168, Me.Label171, Me.Label174, Me.Label177, Me.Label180, Me.Label183, Me.Label28, Me.Label27, Me.Label186, Me.Label189, Me.Label227, Me.Label1, Me.Label192, Me.Label195, Me.Label2, Me.Label3, Me.Label198, Me.Label200, Me.Label4, Me.Label5, Me.Label201, Me.Label204, Me.Label6, Me.Label7, Me.Label207, Me.Label210, Me.Label9, Me.Label10, Me.Label213, Me.Label218, Me.Label11, Me.Label12, Me.Label219, Me.Label220, Me.Label52, Me.Label51, Me.Label221, Me.Label228, Me.Label34, Me.Label38, Me.Label229, Me.Label231, Me.Label39, Me.Label40, Me.Label285, Me.Label286, Me.Label41, Me.Label42, Me.Label287, Me.Label292, Me.Label43, Me.Label44, Me.Label293, Me.Label294, Me.Label45, Me.Label46, Me.Label295, Me.Label301, Me.Label47, Me.Label48, Me.Label348, Me.Label389, Me.Label13, Me.Label14, Me.Label390, Me.Label391, Me.Label15, Me.Label16, Me.Label392, Me.Label393, Me.Label18, Me.Label19, Me.Label394, Me.Label395, Me.Label55, Me.Label56})
        Me.Detail.Height = 7.17!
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
        'Label20
        '
        Me.Label20.Height = 0.3!
        Me.Label20.Left = 0!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 14pt; font-weight: bold; text-align: center"
        Me.Label20.Text = "Biedrību ieņēmumu un izdevumu pārskats"
        Me.Label20.Top = 0.81!
        Me.Label20.Width = 7.2!
        '
        'Label312
        '
        Me.Label312.Height = 0.2!
        Me.Label312.Left = 0!
        Me.Label312.Name = "Label312"
        Me.Label312.Style = "font-size: 9pt; text-align: center"
        Me.Label312.Text = ""
        Me.Label312.Top = 1.16!
        Me.Label312.Width = 7.2!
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
        Me.Label21.Text = "Nr"
        Me.Label21.Top = 1.63!
        Me.Label21.Width = 0.35!
        '
        'Label22
        '
        Me.Label22.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Height = 0.4!
        Me.Label22.Left = 0.35!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label22.Text = "Rādītāja nosaukums"
        Me.Label22.Top = 1.63!
        Me.Label22.Width = 4.45!
        '
        'Label25
        '
        Me.Label25.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Height = 0.4!
        Me.Label25.Left = 4.8!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 8pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label25.Text = "Pārskata gads"
        Me.Label25.Top = 1.63!
        Me.Label25.Width = 1.2!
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
        Me.Label26.Text = "Iepriekšējais pārskata gads"
        Me.Label26.Top = 1.63!
        Me.Label26.Width = 1.2!
        '
        'Label29
        '
        Me.Label29.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Height = 0.18!
        Me.Label29.Left = 0!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 8pt; text-align: center"
        Me.Label29.Text = "I"
        Me.Label29.Top = 2.03!
        Me.Label29.Width = 0.35!
        '
        'Label30
        '
        Me.Label30.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Height = 0.18!
        Me.Label30.Left = 0.35!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-size: 8pt"
        Me.Label30.Text = "Biedru nauda, iestāšanās nauda un citas gadskārtējās iemaksas"
        Me.Label30.Top = 2.03!
        Me.Label30.Width = 4.45!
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
        Me.Label164.Top = 2.03!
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
        Me.Label169.Top = 2.03!
        Me.Label169.Width = 1.2!
        '
        'Label31
        '
        Me.Label31.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Height = 0.18!
        Me.Label31.Left = 0!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 8pt; text-align: center"
        Me.Label31.Text = "II"
        Me.Label31.Top = 2.21!
        Me.Label31.Width = 0.35!
        '
        'Label33
        '
        Me.Label33.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Height = 0.18!
        Me.Label33.Left = 0.35!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 8pt"
        Me.Label33.Text = "Saņemtie ziedojumi un dāvinājumi"
        Me.Label33.Top = 2.21!
        Me.Label33.Width = 4.45!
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
        Me.Label35.Text = "III"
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
        Me.Label36.Text = "Saņemtie mantojumi"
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
        'Label37
        '
        Me.Label37.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Height = 0.18!
        Me.Label37.Left = 0!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-size: 8pt; text-align: center"
        Me.Label37.Text = "IV"
        Me.Label37.Top = 2.57!
        Me.Label37.Width = 0.35!
        '
        'Label49
        '
        Me.Label49.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Height = 0.18!
        Me.Label49.Left = 0.35!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "font-size: 8pt"
        Me.Label49.Text = "Saņemtās dotācijas un subsīdijas"
        Me.Label49.Top = 2.57!
        Me.Label49.Width = 4.45!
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
        'Label50
        '
        Me.Label50.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Height = 0.36!
        Me.Label50.Left = 0!
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "font-size: 8pt; text-align: center"
        Me.Label50.Text = "V"
        Me.Label50.Top = 2.75!
        Me.Label50.Width = 0.35!
        '
        'Label53
        '
        Me.Label53.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Height = 0.36!
        Me.Label53.Left = 0.35!
        Me.Label53.Name = "Label53"
        Me.Label53.Style = "font-size: 8pt"
        Me.Label53.Text = "No ES fondiem, ES Ekonomikas zonas fondiem un citiem ārvalstu fondiem saņemtais finansējums"
        Me.Label53.Top = 2.75!
        Me.Label53.Width = 4.45!
        '
        'Label188
        '
        Me.Label188.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Height = 0.36!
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
        Me.Label191.Height = 0.36!
        Me.Label191.Left = 6!
        Me.Label191.Name = "Label191"
        Me.Label191.Style = "font-size: 8pt; text-align: right"
        Me.Label191.Text = ""
        Me.Label191.Top = 2.75!
        Me.Label191.Width = 1.2!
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
        Me.Label54.Text = "VI"
        Me.Label54.Top = 3.11!
        Me.Label54.Width = 0.35!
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
        Me.Label156.Text = "Ieņēmumi no saimnieciskās darbības"
        Me.Label156.Top = 3.11!
        Me.Label156.Width = 4.45!
        '
        'Label23
        '
        Me.Label23.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Height = 0.18!
        Me.Label23.Left = 4.8!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 8pt; text-align: right"
        Me.Label23.Text = ""
        Me.Label23.Top = 3.11!
        Me.Label23.Width = 1.2!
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
        Me.Label24.Top = 3.11!
        Me.Label24.Width = 1.2!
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
        Me.Label159.Text = "VII"
        Me.Label159.Top = 3.29!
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
        Me.Label162.Text = "Citi ieņēmumi"
        Me.Label162.Top = 3.29!
        Me.Label162.Width = 4.45!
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
        Me.Label197.Top = 3.29!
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
        Me.Label203.Top = 3.29!
        Me.Label203.Width = 1.2!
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
        Me.Label165.Text = "VIII"
        Me.Label165.Top = 3.47!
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
        Me.Label166.Text = "Ieņēmumi kopā"
        Me.Label166.Top = 3.47!
        Me.Label166.Width = 4.45!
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
        Me.Label209.Top = 3.47!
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
        Me.Label212.Top = 3.47!
        Me.Label212.Width = 1.2!
        '
        'Label168
        '
        Me.Label168.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Height = 0.18!
        Me.Label168.Left = 0!
        Me.Label168.Name = "Label168"
        Me.Label168.Style = "font-size: 8pt; text-align: center"
        Me.Label168.Text = "IX"
        Me.Label168.Top = 3.65!
        Me.Label168.Width = 0.35!
        '
        'Label171
        '
        Me.Label171.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Height = 0.18!
        Me.Label171.Left = 0.35!
        Me.Label171.Name = "Label171"
        Me.Label171.Style = "font-size: 8pt"
        Me.Label171.Text = "Izdevumi:"
        Me.Label171.Top = 3.65!
        Me.Label171.Width = 4.45!
        '
        'Label174
        '
        Me.Label174.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Height = 0.18!
        Me.Label174.Left = 4.8!
        Me.Label174.Name = "Label174"
        Me.Label174.Style = "font-size: 8pt; text-align: right"
        Me.Label174.Text = ""
        Me.Label174.Top = 3.65!
        Me.Label174.Width = 1.2!
        '
        'Label177
        '
        Me.Label177.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Height = 0.18!
        Me.Label177.Left = 6!
        Me.Label177.Name = "Label177"
        Me.Label177.Style = "font-size: 8pt; text-align: right"
        Me.Label177.Text = ""
        Me.Label177.Top = 3.65!
        Me.Label177.Width = 1.2!
        '
        'Label180
        '
        Me.Label180.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Height = 0.18!
        Me.Label180.Left = 0!
        Me.Label180.Name = "Label180"
        Me.Label180.Style = "font-size: 8pt; text-align: center"
        Me.Label180.Text = ""
        Me.Label180.Top = 3.83!
        Me.Label180.Width = 0.35!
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
        Me.Label183.Text = "(1) Izdevumi, izņemot izdevumus saimnieciskās darbības veikšanai:"
        Me.Label183.Top = 3.83!
        Me.Label183.Width = 4.45!
        '
        'Label28
        '
        Me.Label28.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Height = 0.18!
        Me.Label28.Left = 4.8!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 8pt; text-align: right"
        Me.Label28.Text = ""
        Me.Label28.Top = 3.83!
        Me.Label28.Width = 1.2!
        '
        'Label27
        '
        Me.Label27.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Height = 0.18!
        Me.Label27.Left = 6!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 8pt; text-align: right"
        Me.Label27.Text = ""
        Me.Label27.Top = 3.83!
        Me.Label27.Width = 1.2!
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
        Me.Label186.Text = ""
        Me.Label186.Top = 4.01!
        Me.Label186.Width = 0.35!
        '
        'Label189
        '
        Me.Label189.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Height = 0.18!
        Me.Label189.Left = 0.35!
        Me.Label189.Name = "Label189"
        Me.Label189.Style = "font-size: 8pt"
        Me.Label189.Text = "1. Atbalsta maksājumi personām"
        Me.Label189.Top = 4.01!
        Me.Label189.Width = 4.45!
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
        Me.Label227.Top = 4.01!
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
        Me.Label1.Top = 4.01!
        Me.Label1.Width = 1.2!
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
        Me.Label192.Text = ""
        Me.Label192.Top = 4.19!
        Me.Label192.Width = 0.35!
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
        Me.Label195.Text = "2. Materiālu izdevumi"
        Me.Label195.Top = 4.19!
        Me.Label195.Width = 4.45!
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
        Me.Label2.Top = 4.19!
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
        Me.Label3.Top = 4.19!
        Me.Label3.Width = 1.2!
        '
        'Label198
        '
        Me.Label198.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Height = 0.18!
        Me.Label198.Left = 0!
        Me.Label198.Name = "Label198"
        Me.Label198.Style = "font-size: 8pt; text-align: center"
        Me.Label198.Text = ""
        Me.Label198.Top = 4.37!
        Me.Label198.Width = 0.35!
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
        Me.Label200.Text = "3. Darba samaksa"
        Me.Label200.Top = 4.37!
        Me.Label200.Width = 4.45!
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
        Me.Label4.Top = 4.37!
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
        Me.Label5.Top = 4.37!
        Me.Label5.Width = 1.2!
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
        Me.Label201.Text = ""
        Me.Label201.Top = 4.55!
        Me.Label201.Width = 0.35!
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
        Me.Label204.Text = "4. Sociālās apdrošināšanas un nodrošinājuma maksājumi"
        Me.Label204.Top = 4.55!
        Me.Label204.Width = 4.45!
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
        Me.Label6.Top = 4.55!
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
        Me.Label7.Top = 4.55!
        Me.Label7.Width = 1.2!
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
        Me.Label207.Text = ""
        Me.Label207.Top = 4.73!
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
        Me.Label210.Text = "5. Pamatlīdzekļu un nemateriālo ieguldījumu nolietojums un norakstīšana"
        Me.Label210.Top = 4.73!
        Me.Label210.Width = 4.45!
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
        Me.Label9.Top = 4.73!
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
        Me.Label10.Top = 4.73!
        Me.Label10.Width = 1.2!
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
        Me.Label213.Top = 4.91!
        Me.Label213.Width = 0.35!
        '
        'Label218
        '
        Me.Label218.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Height = 0.18!
        Me.Label218.Left = 0.35!
        Me.Label218.Name = "Label218"
        Me.Label218.Style = "font-size: 8pt"
        Me.Label218.Text = "6. Citi izdevumi"
        Me.Label218.Top = 4.91!
        Me.Label218.Width = 4.45!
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
        Me.Label11.Top = 4.91!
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
        Me.Label12.Top = 4.91!
        Me.Label12.Width = 1.2!
        '
        'Label219
        '
        Me.Label219.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Height = 0.18!
        Me.Label219.Left = 0!
        Me.Label219.Name = "Label219"
        Me.Label219.Style = "font-size: 8pt; text-align: center"
        Me.Label219.Text = ""
        Me.Label219.Top = 5.09!
        Me.Label219.Width = 0.35!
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
        Me.Label220.Text = "(2) Izdevumi saimnieciskās darbības veikšanai:"
        Me.Label220.Top = 5.09!
        Me.Label220.Width = 4.45!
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
        Me.Label52.Top = 5.09!
        Me.Label52.Width = 1.2!
        '
        'Label51
        '
        Me.Label51.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Height = 0.18!
        Me.Label51.Left = 6!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "font-size: 8pt; text-align: right"
        Me.Label51.Text = ""
        Me.Label51.Top = 5.09!
        Me.Label51.Width = 1.2!
        '
        'Label221
        '
        Me.Label221.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Height = 0.18!
        Me.Label221.Left = 0!
        Me.Label221.Name = "Label221"
        Me.Label221.Style = "font-size: 8pt; text-align: center"
        Me.Label221.Text = ""
        Me.Label221.Top = 5.27!
        Me.Label221.Width = 0.35!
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
        Me.Label228.Text = "1. Saimn.darbības veikšanai saņemto citu personu pakalpojumi"
        Me.Label228.Top = 5.27!
        Me.Label228.Width = 4.45!
        '
        'Label34
        '
        Me.Label34.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Height = 0.18!
        Me.Label34.Left = 4.8!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 8pt; text-align: right"
        Me.Label34.Text = ""
        Me.Label34.Top = 5.27!
        Me.Label34.Width = 1.2!
        '
        'Label38
        '
        Me.Label38.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Height = 0.18!
        Me.Label38.Left = 6!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-size: 8pt; text-align: right"
        Me.Label38.Text = ""
        Me.Label38.Top = 5.27!
        Me.Label38.Width = 1.2!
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
        Me.Label229.Text = ""
        Me.Label229.Top = 5.45!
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
        Me.Label231.Text = "2. Materiālu izdevumi"
        Me.Label231.Top = 5.45!
        Me.Label231.Width = 4.45!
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
        Me.Label39.Top = 5.45!
        Me.Label39.Width = 1.2!
        '
        'Label40
        '
        Me.Label40.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Height = 0.18!
        Me.Label40.Left = 6!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-size: 8pt; text-align: right"
        Me.Label40.Text = ""
        Me.Label40.Top = 5.45!
        Me.Label40.Width = 1.2!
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
        Me.Label285.Text = ""
        Me.Label285.Top = 5.63!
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
        Me.Label286.Text = "3. Darba samaksa"
        Me.Label286.Top = 5.63!
        Me.Label286.Width = 4.45!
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
        Me.Label41.Top = 5.63!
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
        Me.Label42.Top = 5.63!
        Me.Label42.Width = 1.2!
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
        Me.Label287.Text = ""
        Me.Label287.Top = 5.81!
        Me.Label287.Width = 0.35!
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
        Me.Label292.Text = "4. Sociālās apdrošināšanas un nodrošinājuma maksājumi"
        Me.Label292.Top = 5.81!
        Me.Label292.Width = 4.45!
        '
        'Label43
        '
        Me.Label43.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Height = 0.18!
        Me.Label43.Left = 4.8!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-size: 8pt; text-align: right"
        Me.Label43.Text = ""
        Me.Label43.Top = 5.81!
        Me.Label43.Width = 1.2!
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
        Me.Label44.Top = 5.81!
        Me.Label44.Width = 1.2!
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
        Me.Label293.Text = ""
        Me.Label293.Top = 5.99!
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
        Me.Label294.Text = "5. Pamatlīdzekļu un nemateriālo ieguldījumu nolietojums un norakstīšana"
        Me.Label294.Top = 5.99!
        Me.Label294.Width = 4.45!
        '
        'Label45
        '
        Me.Label45.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Height = 0.18!
        Me.Label45.Left = 4.8!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-size: 8pt; text-align: right"
        Me.Label45.Text = ""
        Me.Label45.Top = 5.99!
        Me.Label45.Width = 1.2!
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
        Me.Label46.Top = 5.99!
        Me.Label46.Width = 1.2!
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
        Me.Label295.Text = ""
        Me.Label295.Top = 6.17!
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
        Me.Label301.Text = "6. Citi izdevumi"
        Me.Label301.Top = 6.17!
        Me.Label301.Width = 4.45!
        '
        'Label47
        '
        Me.Label47.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Height = 0.18!
        Me.Label47.Left = 4.8!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "font-size: 8pt; text-align: right"
        Me.Label47.Text = ""
        Me.Label47.Top = 6.17!
        Me.Label47.Width = 1.2!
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
        Me.Label48.Top = 6.17!
        Me.Label48.Width = 1.2!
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
        Me.Label348.Text = "X"
        Me.Label348.Top = 6.35!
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
        Me.Label389.Text = "Nodokļi"
        Me.Label389.Top = 6.35!
        Me.Label389.Width = 4.45!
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
        Me.Label13.Top = 6.35!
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
        Me.Label14.Top = 6.35!
        Me.Label14.Width = 1.2!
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
        Me.Label390.Text = "XI"
        Me.Label390.Top = 6.53!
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
        Me.Label391.Text = "Izdevumi kopā"
        Me.Label391.Top = 6.53!
        Me.Label391.Width = 4.45!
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
        Me.Label15.Top = 6.53!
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
        Me.Label16.Top = 6.53!
        Me.Label16.Width = 1.2!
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
        Me.Label392.Text = "XII"
        Me.Label392.Top = 6.71!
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
        Me.Label393.Text = "Ieņēmumu un izdevumu starpība"
        Me.Label393.Top = 6.71!
        Me.Label393.Width = 4.45!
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
        Me.Label18.Top = 6.71!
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
        Me.Label19.Top = 6.71!
        Me.Label19.Width = 1.2!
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
        Me.Label394.Text = ""
        Me.Label394.Top = 6.89!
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
        Me.Label395.Text = "t.sk. ieņēmumu un izdevumu starpība no saimnieciskās darbības."
        Me.Label395.Top = 6.89!
        Me.Label395.Width = 4.45!
        '
        'Label55
        '
        Me.Label55.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Height = 0.18!
        Me.Label55.Left = 4.8!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-size: 8pt; text-align: right"
        Me.Label55.Text = ""
        Me.Label55.Top = 6.89!
        Me.Label55.Width = 1.2!
        '
        'Label56
        '
        Me.Label56.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Height = 0.18!
        Me.Label56.Left = 6!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "font-size: 8pt; text-align: right"
        Me.Label56.Text = ""
        Me.Label56.Top = 6.89!
        Me.Label56.Width = 1.2!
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
        'arbiedribas_ienizdp_2022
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
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label312, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label164, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label169, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label170, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label173, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label176, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label179, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label185, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label182, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label188, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label191, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label162, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label197, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label203, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label165, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label166, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label209, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label212, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label168, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label171, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label174, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label177, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label180, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label183, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label186, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label189, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label227, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label192, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label195, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label198, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label200, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label201, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label204, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label207, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label210, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label213, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label218, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label219, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label220, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label221, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label228, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label229, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label231, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label285, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label286, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label287, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label292, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label293, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label294, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label295, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label301, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label348, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label389, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label390, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label391, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label392, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label393, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label394, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label395, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label388, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
