Partial Public Class arpvn09pvn
    Inherits GrapeCity.ActiveReports.SectionReport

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
    Friend WithEvents Label230 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label231 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label232 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label233 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label234 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label235 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line85 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label236 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label237 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label238 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label239 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label240 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label241 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label242 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label243 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label244 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label246 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label247 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label245 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label248 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label249 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label250 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label251 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label252 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label253 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label254 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label255 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label256 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label257 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label258 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label259 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label260 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label261 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label262 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageBreak1 As GrapeCity.ActiveReports.SectionReportModel.PageBreak
    Friend WithEvents Label263 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label264 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label265 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label266 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label267 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label268 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label269 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents Label122 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label123 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label124 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label125 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label127 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label128 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label119 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label131 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label133 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label135 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label137 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label139 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label152 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label151 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label150 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label149 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label148 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label147 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label146 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label145 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label144 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label143 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label142 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label158 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label161 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label164 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label169 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label170 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label173 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label176 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label179 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label182 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label185 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label188 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label191 As GrapeCity.ActiveReports.SectionReportModel.Label

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label122 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label123 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label124 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label125 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label127 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label128 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label119 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label131 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label133 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label135 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label137 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label139 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label152 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label151 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label150 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label149 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label148 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label147 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label146 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label145 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label144 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label143 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label142 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label158 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label161 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label164 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label193 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label195 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label196 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label169 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label198 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label199 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label201 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label202 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label170 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label203 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label204 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label173 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label205 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label207 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label176 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label208 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label210 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label211 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label213 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label179 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label214 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label216 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label182 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label217 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label219 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label185 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label220 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label222 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label188 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label223 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label225 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label191 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label226 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label228 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label194 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label229 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label231 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label197 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label232 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label234 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label200 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label235 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label236 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label237 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label238 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label239 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label206 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label240 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label241 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label209 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label242 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label243 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label244 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label245 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label212 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label246 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label247 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label215 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label248 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label249 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label218 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label250 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label251 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label252 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label253 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label221 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label254 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label255 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label224 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label256 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label257 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label227 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label258 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label259 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label230 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label260 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label261 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label233 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label262 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label263 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label264 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label265 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label284 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label266 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label267 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label290 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label268 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label291 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label279 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label281 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label308 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label282 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label309 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label283 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label285 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label310 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label286 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label287 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label311 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageBreak1 = New GrapeCity.ActiveReports.SectionReportModel.PageBreak()
        Me.Label288 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label280 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label278 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label277 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label276 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label275 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label274 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label273 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label272 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label271 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label270 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label269 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label289 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label343 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label293 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label296 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label346 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label297 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label348 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label349 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label350 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label351 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label352 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label353 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label354 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label355 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label356 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label357 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label358 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label359 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label360 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label361 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label362 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label363 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label364 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label365 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label366 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label367 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label368 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label298 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label369 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label299 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label371 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label302 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label373 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label303 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label375 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label388 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label122, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label123, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label124, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label125, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label127, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label128, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label119, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label131, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label133, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label135, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label137, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label139, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label151, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label150, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label149, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label148, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label147, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label146, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label145, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label144, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label143, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label142, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label161, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label164, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label193, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label195, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label196, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label169, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label198, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label199, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label201, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label202, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label170, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label203, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label204, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label173, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label205, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label207, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label176, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label208, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label210, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label211, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label213, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label179, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label214, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label216, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label182, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label217, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label219, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label185, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label220, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label222, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label188, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label223, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label225, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label191, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label226, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label228, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label194, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label229, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label231, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label197, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label232, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label234, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label200, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label235, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label236, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label237, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label238, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label239, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label206, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label240, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label241, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label209, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label242, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label243, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label244, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label245, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label212, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label246, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label247, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label215, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label248, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label249, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label218, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label250, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label251, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label252, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label253, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label221, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label254, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label255, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label224, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label256, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label257, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label227, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label258, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label259, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label230, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label260, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label261, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label233, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label262, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label263, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label264, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label265, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label284, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label266, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label267, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label290, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label268, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label291, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label279, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label281, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label308, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label282, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label309, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label283, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label285, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label310, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label286, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label287, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label311, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageBreak1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label288, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label280, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label278, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label277, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label276, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label275, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label274, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label273, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label272, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label271, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label270, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label269, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label289, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label343, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label293, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label296, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label346, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label297, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label348, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label349, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label350, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label351, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label352, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label353, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label354, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label355, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label356, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label357, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label358, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label359, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label360, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label361, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label362, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label363, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label364, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label365, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label366, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label367, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label368, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label298, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label369, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label299, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label371, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label302, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label373, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label303, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label375, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label388, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label122, Me.Label123, Me.Label124, Me.Label125, Me.Label4, Me.Label127, Me.Label128, Me.Label5, Me.Label119, Me.Label7, Me.Label131, Me.Label8, Me.Label133, Me.Label10, Me.Label135, Me.Label11, Me.Label137, Me.Label14, Me.Label139, Me.Label15, Me.Label152, Me.Label151, Me.Label150, Me.Label149, Me.Label148, Me.Label147, Me.Label146, Me.Label145, Me.Label144, Me.Label143, Me.Label142, Me.Label18, Me.Label158, Me.Label19, Me.Label21, Me.Label161, Me.Label22, Me.Label25, Me.Label164, Me.Label26, Me.Label193, Me.Label6, Me.Label195, Me.Label196, Me.Label169, Me.Label198, Me.Label199, Me.Label13, Me.Label201, Me.Label202, Me.Label170, Me.Label203, Me.Label204, Me.Label173, Me.Label205, Me.Label207, Me.Label176, Me.Label208, Me.Label210, Me.Label16, Me.Label211, Me.Label213, Me.Label179, Me.Label214, Me.Label216, Me.Label182, Me.Label217, Me.Label219, Me.Label185, Me.Label220, Me.Label222, Me.Label188, Me.Label223, Me.Label225, Me.Label191, Me.Label226, Me.Label228, Me.Label194, Me.Label229, Me.Label231, Me.Label197, Me.Label232, Me.Label234, Me.Label200, Me.Label235, Me.Label236, Me.Label20, Me.Label237, Me.Label238, Me.Label239, Me.Label206, Me.Label240, Me.Label241, Me.Label209, Me.Label242, Me.Label243, Me.Label23, Me.Label244, Me.Label245, Me.Label212, Me.Label246, Me.Label247, Me.Label215, Me.Label248, Me.Label249, Me.Label218, Me.Label250, Me.Label251, Me.Label27, Me.Label252, Me.Label253, Me.Label221, Me.Label254, Me.Label255, Me.Label224, Me.Label256, Me.Label257, Me.Label227, Me.Label258, Me.Label259, Me.Label230, Me.Label260, Me.Label261, Me.Label233, Me.Label262, Me.Label263, Me.Label3, Me.Label264, Me.Label265, Me.Label284, Me.Label266, Me.Label267, Me.Label290, Me.Label268, Me.Label291, Me.Label279, Me.Label281, Me.Label308, Me.Label282, Me.Label309, Me.Label283, Me.Label285, Me.Label310, Me.Label286, Me.Label287, Me.Label311, Me.PageBreak1, Me.Label288, Me.Label280, Me.Label278, Me.Label277, Me.Label276, Me.Label275, Me.Label274, Me.Label273, Me.Label272, Me.Label271, Me.Label270, Me.Label269, Me.Label289, Me.Label9, Me.Label343, Me.Label293, Me.Label296, Me.Label346, Me.Label297, Me.Label348, Me.Label349, Me.Label350, Me.Label351, Me.Label352, Me.Label353, Me.Label354, Me.Label355, Me.Label356, Me.Label357, Me.Label358, Me.Label359, Me.Label360, Me.Label361, Me.Label362, Me.Label363, Me.Label364, Me.Label365, Me.Label366, Me.Label367, Me.Label368, Me.Label298, Me.Label369, Me.Label299, Me.Label371, Me.Label302, Me.Label373, Me.Label303, Me.Label375})
        Me.Detail.Height = 11.63!
        Me.Detail.Name = "Detail"
        '
        'Label1
        '
        Me.Label1.Height = 0.3!
        Me.Label1.Left = 0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 13pt; font-weight: bold; text-align: center"
        Me.Label1.Text = "PIEVIENOTĀS VĒRTĪBAS NODOKĻA DEKLARĀCIJA"
        Me.Label1.Top = 0!
        Me.Label1.Width = 7.2!
        '
        'Label2
        '
        Me.Label2.Height = 0.18!
        Me.Label2.Left = 0!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 8pt"
        Me.Label2.Text = "Taksācijas gads:"
        Me.Label2.Top = 0.4!
        Me.Label2.Width = 1.2!
        '
        'Label122
        '
        Me.Label122.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Height = 0.2!
        Me.Label122.Left = 1.2!
        Me.Label122.Name = "Label122"
        Me.Label122.Style = "font-size: 9pt; text-align: center"
        Me.Label122.Text = ""
        Me.Label122.Top = 0.4!
        Me.Label122.Width = 0.2!
        '
        'Label123
        '
        Me.Label123.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Height = 0.2!
        Me.Label123.Left = 1.4!
        Me.Label123.Name = "Label123"
        Me.Label123.Style = "font-size: 9pt; text-align: center"
        Me.Label123.Text = ""
        Me.Label123.Top = 0.4!
        Me.Label123.Width = 0.2!
        '
        'Label124
        '
        Me.Label124.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Height = 0.2!
        Me.Label124.Left = 1.6!
        Me.Label124.Name = "Label124"
        Me.Label124.Style = "font-size: 9pt; text-align: center"
        Me.Label124.Text = ""
        Me.Label124.Top = 0.4!
        Me.Label124.Width = 0.2!
        '
        'Label125
        '
        Me.Label125.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Height = 0.2!
        Me.Label125.Left = 1.8!
        Me.Label125.Name = "Label125"
        Me.Label125.Style = "font-size: 9pt; text-align: center"
        Me.Label125.Text = ""
        Me.Label125.Top = 0.4!
        Me.Label125.Width = 0.2!
        '
        'Label4
        '
        Me.Label4.Height = 0.18!
        Me.Label4.Left = 2.2!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 8pt"
        Me.Label4.Text = "mēnesis:"
        Me.Label4.Top = 0.4!
        Me.Label4.Width = 0.6!
        '
        'Label127
        '
        Me.Label127.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Height = 0.2!
        Me.Label127.Left = 2.8!
        Me.Label127.Name = "Label127"
        Me.Label127.Style = "font-size: 9pt; text-align: center"
        Me.Label127.Text = ""
        Me.Label127.Top = 0.4!
        Me.Label127.Width = 0.2!
        '
        'Label128
        '
        Me.Label128.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Height = 0.2!
        Me.Label128.Left = 3!
        Me.Label128.Name = "Label128"
        Me.Label128.Style = "font-size: 9pt; text-align: center"
        Me.Label128.Text = ""
        Me.Label128.Top = 0.4!
        Me.Label128.Width = 0.2!
        '
        'Label5
        '
        Me.Label5.Height = 0.18!
        Me.Label5.Left = 3.4!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 8pt; text-align: right"
        Me.Label5.Text = "ceturksnis:  I"
        Me.Label5.Top = 0.4!
        Me.Label5.Width = 1!
        '
        'Label119
        '
        Me.Label119.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Height = 0.2!
        Me.Label119.Left = 4.45!
        Me.Label119.Name = "Label119"
        Me.Label119.Style = "font-size: 9pt; text-align: center"
        Me.Label119.Text = ""
        Me.Label119.Top = 0.4!
        Me.Label119.Width = 0.2!
        '
        'Label7
        '
        Me.Label7.Height = 0.18!
        Me.Label7.Left = 4.7!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 8pt; text-align: right"
        Me.Label7.Text = "II"
        Me.Label7.Top = 0.4!
        Me.Label7.Width = 0.25!
        '
        'Label131
        '
        Me.Label131.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label131.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label131.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label131.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label131.Height = 0.2!
        Me.Label131.Left = 4.98!
        Me.Label131.Name = "Label131"
        Me.Label131.Style = "font-size: 9pt; text-align: center"
        Me.Label131.Text = ""
        Me.Label131.Top = 0.4!
        Me.Label131.Width = 0.2!
        '
        'Label8
        '
        Me.Label8.Height = 0.18!
        Me.Label8.Left = 5.2!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 8pt; text-align: right"
        Me.Label8.Text = "III"
        Me.Label8.Top = 0.4!
        Me.Label8.Width = 0.25!
        '
        'Label133
        '
        Me.Label133.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label133.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label133.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label133.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label133.Height = 0.2!
        Me.Label133.Left = 5.48!
        Me.Label133.Name = "Label133"
        Me.Label133.Style = "font-size: 9pt; text-align: center"
        Me.Label133.Text = ""
        Me.Label133.Top = 0.4!
        Me.Label133.Width = 0.2!
        '
        'Label10
        '
        Me.Label10.Height = 0.18!
        Me.Label10.Left = 5.7!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 8pt; text-align: right"
        Me.Label10.Text = "IV"
        Me.Label10.Top = 0.4!
        Me.Label10.Width = 0.25!
        '
        'Label135
        '
        Me.Label135.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label135.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label135.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label135.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label135.Height = 0.2!
        Me.Label135.Left = 5.98!
        Me.Label135.Name = "Label135"
        Me.Label135.Style = "font-size: 9pt; text-align: center"
        Me.Label135.Text = ""
        Me.Label135.Top = 0.4!
        Me.Label135.Width = 0.2!
        '
        'Label11
        '
        Me.Label11.Height = 0.18!
        Me.Label11.Left = 4.2!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 8pt; text-align: right"
        Me.Label11.Text = "pusgads:  I"
        Me.Label11.Top = 0.68!
        Me.Label11.Width = 0.75!
        '
        'Label137
        '
        Me.Label137.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label137.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label137.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label137.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label137.Height = 0.2!
        Me.Label137.Left = 4.98!
        Me.Label137.Name = "Label137"
        Me.Label137.Style = "font-size: 9pt; text-align: center"
        Me.Label137.Text = ""
        Me.Label137.Top = 0.68!
        Me.Label137.Width = 0.2!
        '
        'Label14
        '
        Me.Label14.Height = 0.18!
        Me.Label14.Left = 5.2!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 8pt; text-align: right"
        Me.Label14.Text = "II"
        Me.Label14.Top = 0.68!
        Me.Label14.Width = 0.25!
        '
        'Label139
        '
        Me.Label139.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label139.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label139.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label139.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label139.Height = 0.2!
        Me.Label139.Left = 5.48!
        Me.Label139.Name = "Label139"
        Me.Label139.Style = "font-size: 9pt; text-align: center"
        Me.Label139.Text = ""
        Me.Label139.Top = 0.68!
        Me.Label139.Width = 0.2!
        '
        'Label15
        '
        Me.Label15.Height = 0.18!
        Me.Label15.Left = 0!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 8pt"
        Me.Label15.Text = "Nodokļu maksātāja reģistrācijas numurs:  LV"
        Me.Label15.Top = 0.98!
        Me.Label15.Width = 3!
        '
        'Label152
        '
        Me.Label152.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label152.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label152.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label152.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label152.Height = 0.2!
        Me.Label152.Left = 3!
        Me.Label152.Name = "Label152"
        Me.Label152.Style = "font-size: 9pt; text-align: center"
        Me.Label152.Text = ""
        Me.Label152.Top = 0.98!
        Me.Label152.Width = 0.2!
        '
        'Label151
        '
        Me.Label151.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label151.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label151.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label151.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label151.Height = 0.2!
        Me.Label151.Left = 3.2!
        Me.Label151.Name = "Label151"
        Me.Label151.Style = "font-size: 9pt; text-align: center"
        Me.Label151.Text = ""
        Me.Label151.Top = 0.98!
        Me.Label151.Width = 0.2!
        '
        'Label150
        '
        Me.Label150.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label150.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label150.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label150.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label150.Height = 0.2!
        Me.Label150.Left = 3.4!
        Me.Label150.Name = "Label150"
        Me.Label150.Style = "font-size: 9pt; text-align: center"
        Me.Label150.Text = ""
        Me.Label150.Top = 0.98!
        Me.Label150.Width = 0.2!
        '
        'Label149
        '
        Me.Label149.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Height = 0.2!
        Me.Label149.Left = 3.6!
        Me.Label149.Name = "Label149"
        Me.Label149.Style = "font-size: 9pt; text-align: center"
        Me.Label149.Text = ""
        Me.Label149.Top = 0.98!
        Me.Label149.Width = 0.2!
        '
        'Label148
        '
        Me.Label148.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Height = 0.2!
        Me.Label148.Left = 3.8!
        Me.Label148.Name = "Label148"
        Me.Label148.Style = "font-size: 9pt; text-align: center"
        Me.Label148.Text = ""
        Me.Label148.Top = 0.98!
        Me.Label148.Width = 0.2!
        '
        'Label147
        '
        Me.Label147.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Height = 0.2!
        Me.Label147.Left = 4!
        Me.Label147.Name = "Label147"
        Me.Label147.Style = "font-size: 9pt; text-align: center"
        Me.Label147.Text = ""
        Me.Label147.Top = 0.98!
        Me.Label147.Width = 0.2!
        '
        'Label146
        '
        Me.Label146.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Height = 0.2!
        Me.Label146.Left = 4.2!
        Me.Label146.Name = "Label146"
        Me.Label146.Style = "font-size: 9pt; text-align: center"
        Me.Label146.Text = ""
        Me.Label146.Top = 0.98!
        Me.Label146.Width = 0.2!
        '
        'Label145
        '
        Me.Label145.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Height = 0.2!
        Me.Label145.Left = 4.4!
        Me.Label145.Name = "Label145"
        Me.Label145.Style = "font-size: 9pt; text-align: center"
        Me.Label145.Text = ""
        Me.Label145.Top = 0.98!
        Me.Label145.Width = 0.2!
        '
        'Label144
        '
        Me.Label144.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Height = 0.2!
        Me.Label144.Left = 4.6!
        Me.Label144.Name = "Label144"
        Me.Label144.Style = "font-size: 9pt; text-align: center"
        Me.Label144.Text = ""
        Me.Label144.Top = 0.98!
        Me.Label144.Width = 0.2!
        '
        'Label143
        '
        Me.Label143.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Height = 0.2!
        Me.Label143.Left = 4.8!
        Me.Label143.Name = "Label143"
        Me.Label143.Style = "font-size: 9pt; text-align: center"
        Me.Label143.Text = ""
        Me.Label143.Top = 0.98!
        Me.Label143.Width = 0.2!
        '
        'Label142
        '
        Me.Label142.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Height = 0.2!
        Me.Label142.Left = 5!
        Me.Label142.Name = "Label142"
        Me.Label142.Style = "font-size: 9pt; text-align: center"
        Me.Label142.Text = ""
        Me.Label142.Top = 0.98!
        Me.Label142.Width = 0.2!
        '
        'Label18
        '
        Me.Label18.Height = 0.18!
        Me.Label18.Left = 0!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 8pt"
        Me.Label18.Text = "Nodokļu maksātāja nosaukums:"
        Me.Label18.Top = 1.26!
        Me.Label18.Width = 2!
        '
        'Label158
        '
        Me.Label158.Height = 0.2!
        Me.Label158.Left = 2!
        Me.Label158.Name = "Label158"
        Me.Label158.Style = "font-size: 9pt"
        Me.Label158.Text = ""
        Me.Label158.Top = 1.26!
        Me.Label158.Width = 5.2!
        '
        'Label19
        '
        Me.Label19.Height = 0.2!
        Me.Label19.Left = 0!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 7pt; font-weight: bold"
        Me.Label19.Text = "KOPĒJĀ DARĪJUMU VĒRTĪBA (euro), no tās:"
        Me.Label19.Top = 1.61!
        Me.Label19.Width = 4.6!
        '
        'Label21
        '
        Me.Label21.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Height = 0.2!
        Me.Label21.Left = 4.65!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 7pt; text-align: center"
        Me.Label21.Text = "40"
        Me.Label21.Top = 1.61!
        Me.Label21.Width = 0.3!
        '
        'Label161
        '
        Me.Label161.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Height = 0.2!
        Me.Label161.Left = 4.95!
        Me.Label161.Name = "Label161"
        Me.Label161.Style = "font-size: 7pt; text-align: right"
        Me.Label161.Text = ""
        Me.Label161.Top = 1.61!
        Me.Label161.Width = 0.55!
        '
        'Label22
        '
        Me.Label22.Height = 0.2!
        Me.Label22.Left = 0!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 7pt"
        Me.Label22.Text = "Ar PVN standartlikmi apliekamie darījumi"
        Me.Label22.Top = 1.81!
        Me.Label22.Width = 4.6!
        '
        'Label25
        '
        Me.Label25.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Height = 0.2!
        Me.Label25.Left = 4.65!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 7pt; text-align: center"
        Me.Label25.Text = "41"
        Me.Label25.Top = 1.81!
        Me.Label25.Width = 0.3!
        '
        'Label164
        '
        Me.Label164.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label164.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label164.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label164.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label164.Height = 0.2!
        Me.Label164.Left = 4.95!
        Me.Label164.Name = "Label164"
        Me.Label164.Style = "font-size: 7pt; text-align: right"
        Me.Label164.Text = ""
        Me.Label164.Top = 1.81!
        Me.Label164.Width = 0.55!
        '
        'Label26
        '
        Me.Label26.Height = 0.34!
        Me.Label26.Left = 0!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 7pt"
        Me.Label26.Text = "Iekšzemē veiktie darījumi, par kuriem nodokli maksā preču vai pakalpojumu saņēmējs"
        Me.Label26.Top = 2.01!
        Me.Label26.Width = 4.6!
        '
        'Label193
        '
        Me.Label193.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Height = 0.34!
        Me.Label193.Left = 4.65!
        Me.Label193.Name = "Label193"
        Me.Label193.Style = "font-size: 7pt; text-align: center"
        Me.Label193.Text = "41'"
        Me.Label193.Top = 2.01!
        Me.Label193.Width = 0.3!
        '
        'Label6
        '
        Me.Label6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Height = 0.34!
        Me.Label6.Left = 4.95!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 7pt; text-align: right"
        Me.Label6.Text = ""
        Me.Label6.Top = 2.01!
        Me.Label6.Width = 0.55!
        '
        'Label195
        '
        Me.Label195.Height = 0.2!
        Me.Label195.Left = 0!
        Me.Label195.Name = "Label195"
        Me.Label195.Style = "font-size: 7pt"
        Me.Label195.Text = "Ar PVN samazināto likmi 12% apliekamie darījumi"
        Me.Label195.Top = 2.35!
        Me.Label195.Width = 4.6!
        '
        'Label196
        '
        Me.Label196.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Height = 0.2!
        Me.Label196.Left = 4.65!
        Me.Label196.Name = "Label196"
        Me.Label196.Style = "font-size: 7pt; text-align: center"
        Me.Label196.Text = "42"
        Me.Label196.Top = 2.35!
        Me.Label196.Width = 0.3!
        '
        'Label169
        '
        Me.Label169.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Height = 0.2!
        Me.Label169.Left = 4.95!
        Me.Label169.Name = "Label169"
        Me.Label169.Style = "font-size: 7pt; text-align: right"
        Me.Label169.Text = ""
        Me.Label169.Top = 2.35!
        Me.Label169.Width = 0.55!
        '
        'Label198
        '
        Me.Label198.Height = 0.2!
        Me.Label198.Left = 0!
        Me.Label198.Name = "Label198"
        Me.Label198.Style = "font-size: 7pt"
        Me.Label198.Text = "Ar PVN samazināto likmi 5% apliekamie darījumi"
        Me.Label198.Top = 2.55!
        Me.Label198.Width = 4.6!
        '
        'Label199
        '
        Me.Label199.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Height = 0.2!
        Me.Label199.Left = 4.65!
        Me.Label199.Name = "Label199"
        Me.Label199.Style = "font-size: 7pt; text-align: center"
        Me.Label199.Text = "42'"
        Me.Label199.Top = 2.55!
        Me.Label199.Width = 0.3!
        '
        'Label13
        '
        Me.Label13.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Height = 0.2!
        Me.Label13.Left = 4.95!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-size: 7pt; text-align: right"
        Me.Label13.Text = ""
        Me.Label13.Top = 2.55!
        Me.Label13.Width = 0.55!
        '
        'Label201
        '
        Me.Label201.Height = 0.2!
        Me.Label201.Left = 0!
        Me.Label201.Name = "Label201"
        Me.Label201.Style = "font-size: 7pt"
        Me.Label201.Text = "Ar PVN 0% likmi apliekamie darījumi, tai skaitā:"
        Me.Label201.Top = 2.75!
        Me.Label201.Width = 4.6!
        '
        'Label202
        '
        Me.Label202.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Height = 0.2!
        Me.Label202.Left = 4.65!
        Me.Label202.Name = "Label202"
        Me.Label202.Style = "font-size: 7pt; text-align: center"
        Me.Label202.Text = "43"
        Me.Label202.Top = 2.75!
        Me.Label202.Width = 0.3!
        '
        'Label170
        '
        Me.Label170.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label170.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label170.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label170.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label170.Height = 0.2!
        Me.Label170.Left = 4.95!
        Me.Label170.Name = "Label170"
        Me.Label170.Style = "font-size: 7pt; text-align: right"
        Me.Label170.Text = ""
        Me.Label170.Top = 2.75!
        Me.Label170.Width = 0.55!
        '
        'Label203
        '
        Me.Label203.Height = 0.2!
        Me.Label203.Left = 0!
        Me.Label203.Name = "Label203"
        Me.Label203.Style = "font-size: 7pt"
        Me.Label203.Text = "- darījumi, kas veikti brīvostās un SEZ"
        Me.Label203.Top = 2.95!
        Me.Label203.Width = 4.6!
        '
        'Label204
        '
        Me.Label204.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Height = 0.2!
        Me.Label204.Left = 4.65!
        Me.Label204.Name = "Label204"
        Me.Label204.Style = "font-size: 7pt; text-align: center"
        Me.Label204.Text = "44"
        Me.Label204.Top = 2.95!
        Me.Label204.Width = 0.3!
        '
        'Label173
        '
        Me.Label173.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label173.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label173.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label173.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label173.Height = 0.2!
        Me.Label173.Left = 4.95!
        Me.Label173.Name = "Label173"
        Me.Label173.Style = "font-size: 7pt; text-align: right"
        Me.Label173.Text = ""
        Me.Label173.Top = 2.95!
        Me.Label173.Width = 0.55!
        '
        'Label205
        '
        Me.Label205.Height = 0.2!
        Me.Label205.Left = 0!
        Me.Label205.Name = "Label205"
        Me.Label205.Style = "font-size: 7pt"
        Me.Label205.Text = "- uz ES dalībvalstīm piegādātās preces, izņemot 42.p. 16.d.minētas preces"
        Me.Label205.Top = 3.15!
        Me.Label205.Width = 4.6!
        '
        'Label207
        '
        Me.Label207.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Height = 0.2!
        Me.Label207.Left = 4.65!
        Me.Label207.Name = "Label207"
        Me.Label207.Style = "font-size: 7pt; text-align: center"
        Me.Label207.Text = "45"
        Me.Label207.Top = 3.15!
        Me.Label207.Width = 0.3!
        '
        'Label176
        '
        Me.Label176.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label176.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label176.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label176.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label176.Height = 0.2!
        Me.Label176.Left = 4.95!
        Me.Label176.Name = "Label176"
        Me.Label176.Style = "font-size: 7pt; text-align: right"
        Me.Label176.Text = ""
        Me.Label176.Top = 3.15!
        Me.Label176.Width = 0.55!
        '
        'Label208
        '
        Me.Label208.Height = 0.2!
        Me.Label208.Left = 0!
        Me.Label208.Name = "Label208"
        Me.Label208.Style = "font-size: 7pt"
        Me.Label208.Text = "- uz ES dalībvalstīm piegādātās preces, minētas 42.p. 16.daļā"
        Me.Label208.Top = 3.35!
        Me.Label208.Width = 4.6!
        '
        'Label210
        '
        Me.Label210.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Height = 0.2!
        Me.Label210.Left = 4.65!
        Me.Label210.Name = "Label210"
        Me.Label210.Style = "font-size: 7pt; text-align: center"
        Me.Label210.Text = "45'"
        Me.Label210.Top = 3.35!
        Me.Label210.Width = 0.3!
        '
        'Label16
        '
        Me.Label16.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Height = 0.2!
        Me.Label16.Left = 4.95!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-size: 7pt; text-align: right"
        Me.Label16.Text = ""
        Me.Label16.Top = 3.35!
        Me.Label16.Width = 0.55!
        '
        'Label211
        '
        Me.Label211.Height = 0.2!
        Me.Label211.Left = 0!
        Me.Label211.Name = "Label211"
        Me.Label211.Style = "font-size: 7pt"
        Me.Label211.Text = "- ārpuskopienas preču piegādes muitas noliktavās un brīvajās zonās"
        Me.Label211.Top = 3.55!
        Me.Label211.Width = 4.6!
        '
        'Label213
        '
        Me.Label213.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Height = 0.2!
        Me.Label213.Left = 4.65!
        Me.Label213.Name = "Label213"
        Me.Label213.Style = "font-size: 7pt; text-align: center"
        Me.Label213.Text = "46"
        Me.Label213.Top = 3.55!
        Me.Label213.Width = 0.3!
        '
        'Label179
        '
        Me.Label179.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label179.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label179.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label179.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label179.Height = 0.2!
        Me.Label179.Left = 4.95!
        Me.Label179.Name = "Label179"
        Me.Label179.Style = "font-size: 7pt; text-align: right"
        Me.Label179.Text = ""
        Me.Label179.Top = 3.55!
        Me.Label179.Width = 0.55!
        '
        'Label214
        '
        Me.Label214.Height = 0.2!
        Me.Label214.Left = 0!
        Me.Label214.Name = "Label214"
        Me.Label214.Style = "font-size: 7pt"
        Me.Label214.Text = "- uz ES dalībvalstīm piegādātie jaunie transportlīdzekļi"
        Me.Label214.Top = 3.75!
        Me.Label214.Width = 4.6!
        '
        'Label216
        '
        Me.Label216.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Height = 0.2!
        Me.Label216.Left = 4.65!
        Me.Label216.Name = "Label216"
        Me.Label216.Style = "font-size: 7pt; text-align: center"
        Me.Label216.Text = "47"
        Me.Label216.Top = 3.75!
        Me.Label216.Width = 0.3!
        '
        'Label182
        '
        Me.Label182.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label182.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label182.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label182.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label182.Height = 0.2!
        Me.Label182.Left = 4.95!
        Me.Label182.Name = "Label182"
        Me.Label182.Style = "font-size: 7pt; text-align: right"
        Me.Label182.Text = ""
        Me.Label182.Top = 3.75!
        Me.Label182.Width = 0.55!
        '
        'Label217
        '
        Me.Label217.Height = 0.2!
        Me.Label217.Left = 0!
        Me.Label217.Name = "Label217"
        Me.Label217.Style = "font-size: 7pt"
        Me.Label217.Text = "- par sniegtajiem pakalpojumiem"
        Me.Label217.Top = 3.95!
        Me.Label217.Width = 4.6!
        '
        'Label219
        '
        Me.Label219.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Height = 0.2!
        Me.Label219.Left = 4.65!
        Me.Label219.Name = "Label219"
        Me.Label219.Style = "font-size: 7pt; text-align: center"
        Me.Label219.Text = "48"
        Me.Label219.Top = 3.95!
        Me.Label219.Width = 0.3!
        '
        'Label185
        '
        Me.Label185.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Height = 0.2!
        Me.Label185.Left = 4.95!
        Me.Label185.Name = "Label185"
        Me.Label185.Style = "font-size: 7pt; text-align: right"
        Me.Label185.Text = ""
        Me.Label185.Top = 3.95!
        Me.Label185.Width = 0.55!
        '
        'Label220
        '
        Me.Label220.Height = 0.2!
        Me.Label220.Left = 0!
        Me.Label220.Name = "Label220"
        Me.Label220.Style = "font-size: 7pt"
        Me.Label220.Text = "- eksportētās preces"
        Me.Label220.Top = 4.15!
        Me.Label220.Width = 4.6!
        '
        'Label222
        '
        Me.Label222.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Height = 0.2!
        Me.Label222.Left = 4.65!
        Me.Label222.Name = "Label222"
        Me.Label222.Style = "font-size: 7pt; text-align: center"
        Me.Label222.Text = "48'"
        Me.Label222.Top = 4.15!
        Me.Label222.Width = 0.3!
        '
        'Label188
        '
        Me.Label188.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Height = 0.2!
        Me.Label188.Left = 4.95!
        Me.Label188.Name = "Label188"
        Me.Label188.Style = "font-size: 7pt; text-align: right"
        Me.Label188.Text = ""
        Me.Label188.Top = 4.15!
        Me.Label188.Width = 0.55!
        '
        'Label223
        '
        Me.Label223.Height = 0.2!
        Me.Label223.Left = 0!
        Me.Label223.Name = "Label223"
        Me.Label223.Style = "font-size: 7pt"
        Me.Label223.Text = "Citās valstīs veiktie darījumi"
        Me.Label223.Top = 4.35!
        Me.Label223.Width = 4.6!
        '
        'Label225
        '
        Me.Label225.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label225.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label225.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label225.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label225.Height = 0.2!
        Me.Label225.Left = 4.65!
        Me.Label225.Name = "Label225"
        Me.Label225.Style = "font-size: 7pt; text-align: center"
        Me.Label225.Text = "48²"
        Me.Label225.Top = 4.35!
        Me.Label225.Width = 0.3!
        '
        'Label191
        '
        Me.Label191.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label191.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label191.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label191.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label191.Height = 0.2!
        Me.Label191.Left = 4.95!
        Me.Label191.Name = "Label191"
        Me.Label191.Style = "font-size: 7pt; text-align: right"
        Me.Label191.Text = ""
        Me.Label191.Top = 4.35!
        Me.Label191.Width = 0.55!
        '
        'Label226
        '
        Me.Label226.Height = 0.2!
        Me.Label226.Left = 0!
        Me.Label226.Name = "Label226"
        Me.Label226.Style = "font-size: 7pt"
        Me.Label226.Text = "Ar PVN neapliekamie darījumi"
        Me.Label226.Top = 4.55!
        Me.Label226.Width = 4.6!
        '
        'Label228
        '
        Me.Label228.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Height = 0.2!
        Me.Label228.Left = 4.65!
        Me.Label228.Name = "Label228"
        Me.Label228.Style = "font-size: 7pt; text-align: center"
        Me.Label228.Text = "49"
        Me.Label228.Top = 4.55!
        Me.Label228.Width = 0.3!
        '
        'Label194
        '
        Me.Label194.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Height = 0.2!
        Me.Label194.Left = 4.95!
        Me.Label194.Name = "Label194"
        Me.Label194.Style = "font-size: 7pt; text-align: right"
        Me.Label194.Text = ""
        Me.Label194.Top = 4.55!
        Me.Label194.Width = 0.55!
        '
        'Label229
        '
        Me.Label229.Height = 0.2!
        Me.Label229.Left = 0!
        Me.Label229.Name = "Label229"
        Me.Label229.Style = "font-size: 7pt"
        Me.Label229.Text = "No ES dalībvalstīm saņemtās preces un pakalpojumi (standartlikme)"
        Me.Label229.Top = 4.75!
        Me.Label229.Width = 4.6!
        '
        'Label231
        '
        Me.Label231.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Height = 0.2!
        Me.Label231.Left = 4.65!
        Me.Label231.Name = "Label231"
        Me.Label231.Style = "font-size: 7pt; text-align: center"
        Me.Label231.Text = "50"
        Me.Label231.Top = 4.75!
        Me.Label231.Width = 0.3!
        '
        'Label197
        '
        Me.Label197.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label197.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label197.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label197.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label197.Height = 0.2!
        Me.Label197.Left = 4.95!
        Me.Label197.Name = "Label197"
        Me.Label197.Style = "font-size: 7pt; text-align: right"
        Me.Label197.Text = ""
        Me.Label197.Top = 4.75!
        Me.Label197.Width = 0.55!
        '
        'Label232
        '
        Me.Label232.Height = 0.2!
        Me.Label232.Left = 0!
        Me.Label232.Name = "Label232"
        Me.Label232.Style = "font-size: 7pt"
        Me.Label232.Text = "No ES dalībvalstīm saņemtās preces (samazināta likme 12 %)"
        Me.Label232.Top = 4.95!
        Me.Label232.Width = 4.6!
        '
        'Label234
        '
        Me.Label234.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label234.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label234.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label234.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label234.Height = 0.2!
        Me.Label234.Left = 4.65!
        Me.Label234.Name = "Label234"
        Me.Label234.Style = "font-size: 7pt; text-align: center"
        Me.Label234.Text = "51"
        Me.Label234.Top = 4.95!
        Me.Label234.Width = 0.3!
        '
        'Label200
        '
        Me.Label200.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Height = 0.2!
        Me.Label200.Left = 4.95!
        Me.Label200.Name = "Label200"
        Me.Label200.Style = "font-size: 7pt; text-align: right"
        Me.Label200.Text = ""
        Me.Label200.Top = 4.95!
        Me.Label200.Width = 0.55!
        '
        'Label235
        '
        Me.Label235.Height = 0.2!
        Me.Label235.Left = 0!
        Me.Label235.Name = "Label235"
        Me.Label235.Style = "font-size: 7pt"
        Me.Label235.Text = "No ES dalībvalstīm saņemtās preces (samazināta likme 5 %)"
        Me.Label235.Top = 5.15!
        Me.Label235.Width = 4.6!
        '
        'Label236
        '
        Me.Label236.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label236.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label236.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label236.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label236.Height = 0.2!
        Me.Label236.Left = 4.65!
        Me.Label236.Name = "Label236"
        Me.Label236.Style = "font-size: 7pt; text-align: center"
        Me.Label236.Text = "51'"
        Me.Label236.Top = 5.15!
        Me.Label236.Width = 0.3!
        '
        'Label20
        '
        Me.Label20.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Height = 0.2!
        Me.Label20.Left = 4.95!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 7pt; text-align: right"
        Me.Label20.Text = ""
        Me.Label20.Top = 5.15!
        Me.Label20.Width = 0.55!
        '
        'Label237
        '
        Me.Label237.Height = 0.2!
        Me.Label237.Left = 0!
        Me.Label237.Name = "Label237"
        Me.Label237.Style = "font-size: 7pt; font-weight: bold"
        Me.Label237.Text = "APRĒĶINĀTAIS PVN (euro):"
        Me.Label237.Top = 5.35!
        Me.Label237.Width = 4.6!
        '
        'Label238
        '
        Me.Label238.Height = 0.2!
        Me.Label238.Left = 0!
        Me.Label238.Name = "Label238"
        Me.Label238.Style = "font-size: 7pt"
        Me.Label238.Text = "Ar PVN standartlikmi apliekamiem darījumiem"
        Me.Label238.Top = 5.55!
        Me.Label238.Width = 4.6!
        '
        'Label239
        '
        Me.Label239.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label239.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label239.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label239.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label239.Height = 0.2!
        Me.Label239.Left = 6.35!
        Me.Label239.Name = "Label239"
        Me.Label239.Style = "font-size: 7pt; text-align: center"
        Me.Label239.Text = "52"
        Me.Label239.Top = 5.55!
        Me.Label239.Width = 0.3!
        '
        'Label206
        '
        Me.Label206.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Height = 0.2!
        Me.Label206.Left = 6.65!
        Me.Label206.Name = "Label206"
        Me.Label206.Style = "font-size: 7pt; text-align: right"
        Me.Label206.Text = ""
        Me.Label206.Top = 5.55!
        Me.Label206.Width = 0.55!
        '
        'Label240
        '
        Me.Label240.Height = 0.2!
        Me.Label240.Left = 0!
        Me.Label240.Name = "Label240"
        Me.Label240.Style = "font-size: 7pt"
        Me.Label240.Text = "Ar PVN samazināto likmi 12 % apliekamiem darījumiem"
        Me.Label240.Top = 5.75!
        Me.Label240.Width = 4.6!
        '
        'Label241
        '
        Me.Label241.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label241.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label241.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label241.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label241.Height = 0.2!
        Me.Label241.Left = 6.35!
        Me.Label241.Name = "Label241"
        Me.Label241.Style = "font-size: 7pt; text-align: center"
        Me.Label241.Text = "53"
        Me.Label241.Top = 5.75!
        Me.Label241.Width = 0.3!
        '
        'Label209
        '
        Me.Label209.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label209.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label209.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label209.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label209.Height = 0.2!
        Me.Label209.Left = 6.65!
        Me.Label209.Name = "Label209"
        Me.Label209.Style = "font-size: 7pt; text-align: right"
        Me.Label209.Text = ""
        Me.Label209.Top = 5.75!
        Me.Label209.Width = 0.55!
        '
        'Label242
        '
        Me.Label242.Height = 0.2!
        Me.Label242.Left = 0!
        Me.Label242.Name = "Label242"
        Me.Label242.Style = "font-size: 7pt"
        Me.Label242.Text = "Ar PVN samazināto likmi 5 % apliekamiem darījumiem"
        Me.Label242.Top = 5.95!
        Me.Label242.Width = 4.6!
        '
        'Label243
        '
        Me.Label243.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label243.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label243.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label243.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label243.Height = 0.2!
        Me.Label243.Left = 6.35!
        Me.Label243.Name = "Label243"
        Me.Label243.Style = "font-size: 7pt; text-align: center"
        Me.Label243.Text = "53'"
        Me.Label243.Top = 5.95!
        Me.Label243.Width = 0.3!
        '
        'Label23
        '
        Me.Label23.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Height = 0.2!
        Me.Label23.Left = 6.65!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 7pt; text-align: right"
        Me.Label23.Text = ""
        Me.Label23.Top = 5.95!
        Me.Label23.Width = 0.55!
        '
        'Label244
        '
        Me.Label244.Height = 0.2!
        Me.Label244.Left = 0!
        Me.Label244.Name = "Label244"
        Me.Label244.Style = "font-size: 7pt"
        Me.Label244.Text = "Par saņemtajiem pakalpojumiem"
        Me.Label244.Top = 6.15!
        Me.Label244.Width = 4.6!
        '
        'Label245
        '
        Me.Label245.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label245.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label245.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label245.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label245.Height = 0.2!
        Me.Label245.Left = 6.35!
        Me.Label245.Name = "Label245"
        Me.Label245.Style = "font-size: 7pt; text-align: center"
        Me.Label245.Text = "54"
        Me.Label245.Top = 6.15!
        Me.Label245.Width = 0.3!
        '
        'Label212
        '
        Me.Label212.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label212.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label212.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label212.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label212.Height = 0.2!
        Me.Label212.Left = 6.65!
        Me.Label212.Name = "Label212"
        Me.Label212.Style = "font-size: 7pt; text-align: right"
        Me.Label212.Text = ""
        Me.Label212.Top = 6.15!
        Me.Label212.Width = 0.55!
        '
        'Label246
        '
        Me.Label246.Height = 0.34!
        Me.Label246.Left = 0!
        Me.Label246.Name = "Label246"
        Me.Label246.Style = "font-size: 7pt"
        Me.Label246.Text = "Ar PVN standartlikmi apliekamām precēm un pakalp., kas saņemti no ES dalībvalstīm"
        Me.Label246.Top = 6.35!
        Me.Label246.Width = 4.6!
        '
        'Label247
        '
        Me.Label247.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label247.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label247.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label247.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label247.Height = 0.34!
        Me.Label247.Left = 6.35!
        Me.Label247.Name = "Label247"
        Me.Label247.Style = "font-size: 7pt; text-align: center"
        Me.Label247.Text = "55"
        Me.Label247.Top = 6.35!
        Me.Label247.Width = 0.3!
        '
        'Label215
        '
        Me.Label215.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Height = 0.34!
        Me.Label215.Left = 6.65!
        Me.Label215.Name = "Label215"
        Me.Label215.Style = "font-size: 7pt; text-align: right"
        Me.Label215.Text = ""
        Me.Label215.Top = 6.35!
        Me.Label215.Width = 0.55!
        '
        'Label248
        '
        Me.Label248.Height = 0.2!
        Me.Label248.Left = 0!
        Me.Label248.Name = "Label248"
        Me.Label248.Style = "font-size: 7pt"
        Me.Label248.Text = "Ar PVN samazināto likmi 12 % apliekamām precēm, kas saņemtas no ES dalībvalstīm"
        Me.Label248.Top = 6.69!
        Me.Label248.Width = 4.6!
        '
        'Label249
        '
        Me.Label249.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label249.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label249.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label249.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label249.Height = 0.2!
        Me.Label249.Left = 6.35!
        Me.Label249.Name = "Label249"
        Me.Label249.Style = "font-size: 7pt; text-align: center"
        Me.Label249.Text = "56"
        Me.Label249.Top = 6.69!
        Me.Label249.Width = 0.3!
        '
        'Label218
        '
        Me.Label218.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Height = 0.2!
        Me.Label218.Left = 6.65!
        Me.Label218.Name = "Label218"
        Me.Label218.Style = "font-size: 7pt; text-align: right"
        Me.Label218.Text = ""
        Me.Label218.Top = 6.69!
        Me.Label218.Width = 0.55!
        '
        'Label250
        '
        Me.Label250.Height = 0.2!
        Me.Label250.Left = 0!
        Me.Label250.Name = "Label250"
        Me.Label250.Style = "font-size: 7pt"
        Me.Label250.Text = "Ar PVN samazināto likmi 5 % apliekamām precēm, kas saņemtas no ES dalībvalstīm"
        Me.Label250.Top = 6.89!
        Me.Label250.Width = 4.6!
        '
        'Label251
        '
        Me.Label251.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label251.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label251.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label251.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label251.Height = 0.2!
        Me.Label251.Left = 6.35!
        Me.Label251.Name = "Label251"
        Me.Label251.Style = "font-size: 7pt; text-align: center"
        Me.Label251.Text = "56'"
        Me.Label251.Top = 6.89!
        Me.Label251.Width = 0.3!
        '
        'Label27
        '
        Me.Label27.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Height = 0.2!
        Me.Label27.Left = 6.65!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 7pt; text-align: right"
        Me.Label27.Text = ""
        Me.Label27.Top = 6.89!
        Me.Label27.Width = 0.55!
        '
        'Label252
        '
        Me.Label252.Height = 0.2!
        Me.Label252.Left = 0!
        Me.Label252.Name = "Label252"
        Me.Label252.Style = "font-size: 7pt; font-weight: bold"
        Me.Label252.Text = "PVN SUMMA PAR SAŅEMTAJĀM PRECĒM UN PAKALPOJUMIEM (euro), no tās:"
        Me.Label252.Top = 7.09!
        Me.Label252.Width = 4.6!
        '
        'Label253
        '
        Me.Label253.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label253.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label253.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label253.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label253.Height = 0.2!
        Me.Label253.Left = 5.5!
        Me.Label253.Name = "Label253"
        Me.Label253.Style = "font-size: 7pt; text-align: center"
        Me.Label253.Text = "60"
        Me.Label253.Top = 7.09!
        Me.Label253.Width = 0.3!
        '
        'Label221
        '
        Me.Label221.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Height = 0.2!
        Me.Label221.Left = 5.8!
        Me.Label221.Name = "Label221"
        Me.Label221.Style = "font-size: 7pt; text-align: right"
        Me.Label221.Text = ""
        Me.Label221.Top = 7.09!
        Me.Label221.Width = 0.55!
        '
        'Label254
        '
        Me.Label254.Height = 0.2!
        Me.Label254.Left = 0!
        Me.Label254.Name = "Label254"
        Me.Label254.Style = "font-size: 7pt"
        Me.Label254.Text = "Par importētajām precēm"
        Me.Label254.Top = 7.29!
        Me.Label254.Width = 4.6!
        '
        'Label255
        '
        Me.Label255.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label255.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label255.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label255.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label255.Height = 0.2!
        Me.Label255.Left = 5.5!
        Me.Label255.Name = "Label255"
        Me.Label255.Style = "font-size: 7pt; text-align: center"
        Me.Label255.Text = "61"
        Me.Label255.Top = 7.29!
        Me.Label255.Width = 0.3!
        '
        'Label224
        '
        Me.Label224.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Height = 0.2!
        Me.Label224.Left = 5.8!
        Me.Label224.Name = "Label224"
        Me.Label224.Style = "font-size: 7pt; text-align: right"
        Me.Label224.Text = ""
        Me.Label224.Top = 7.29!
        Me.Label224.Width = 0.55!
        '
        'Label256
        '
        Me.Label256.Height = 0.2!
        Me.Label256.Left = 0!
        Me.Label256.Name = "Label256"
        Me.Label256.Style = "font-size: 7pt"
        Me.Label256.Text = "Par precēm un pakalpojumiem iekšzemē"
        Me.Label256.Top = 7.49!
        Me.Label256.Width = 4.6!
        '
        'Label257
        '
        Me.Label257.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label257.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label257.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label257.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label257.Height = 0.2!
        Me.Label257.Left = 5.5!
        Me.Label257.Name = "Label257"
        Me.Label257.Style = "font-size: 7pt; text-align: center"
        Me.Label257.Text = "62"
        Me.Label257.Top = 7.49!
        Me.Label257.Width = 0.3!
        '
        'Label227
        '
        Me.Label227.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Height = 0.2!
        Me.Label227.Left = 5.8!
        Me.Label227.Name = "Label227"
        Me.Label227.Style = "font-size: 7pt; text-align: right"
        Me.Label227.Text = ""
        Me.Label227.Top = 7.49!
        Me.Label227.Width = 0.55!
        '
        'Label258
        '
        Me.Label258.Height = 0.2!
        Me.Label258.Left = 0!
        Me.Label258.Name = "Label258"
        Me.Label258.Style = "font-size: 7pt"
        Me.Label258.Text = "Aprēķinātā PVN summa saskaņā ar lik.92.panta 1.daļas 4.punktu(izņemot 64.r.)"
        Me.Label258.Top = 7.69!
        Me.Label258.Width = 4.6!
        '
        'Label259
        '
        Me.Label259.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label259.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label259.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label259.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label259.Height = 0.2!
        Me.Label259.Left = 5.5!
        Me.Label259.Name = "Label259"
        Me.Label259.Style = "font-size: 7pt; text-align: center"
        Me.Label259.Text = "63"
        Me.Label259.Top = 7.69!
        Me.Label259.Width = 0.3!
        '
        'Label230
        '
        Me.Label230.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label230.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label230.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label230.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label230.Height = 0.2!
        Me.Label230.Left = 5.8!
        Me.Label230.Name = "Label230"
        Me.Label230.Style = "font-size: 7pt; text-align: right"
        Me.Label230.Text = ""
        Me.Label230.Top = 7.69!
        Me.Label230.Width = 0.55!
        '
        'Label260
        '
        Me.Label260.Height = 0.34!
        Me.Label260.Left = 0!
        Me.Label260.Name = "Label260"
        Me.Label260.Style = "font-size: 7pt"
        Me.Label260.Text = "Aprēķinātā PVN summa par precēm un pakalpojumiem, kas saņemti no ES dalībvalstīm"
        Me.Label260.Top = 7.89!
        Me.Label260.Width = 4.6!
        '
        'Label261
        '
        Me.Label261.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label261.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label261.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label261.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label261.Height = 0.34!
        Me.Label261.Left = 5.5!
        Me.Label261.Name = "Label261"
        Me.Label261.Style = "font-size: 7pt; text-align: center"
        Me.Label261.Text = "64"
        Me.Label261.Top = 7.89!
        Me.Label261.Width = 0.3!
        '
        'Label233
        '
        Me.Label233.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label233.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label233.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label233.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label233.Height = 0.34!
        Me.Label233.Left = 5.8!
        Me.Label233.Name = "Label233"
        Me.Label233.Style = "font-size: 7pt; text-align: right"
        Me.Label233.Text = ""
        Me.Label233.Top = 7.89!
        Me.Label233.Width = 0.55!
        '
        'Label262
        '
        Me.Label262.Height = 0.2!
        Me.Label262.Left = 0!
        Me.Label262.Name = "Label262"
        Me.Label262.Style = "font-size: 7pt"
        Me.Label262.Text = "Lauksaimniekiem izmaksātā kompensācija"
        Me.Label262.Top = 8.23!
        Me.Label262.Width = 4.6!
        '
        'Label263
        '
        Me.Label263.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label263.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label263.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label263.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label263.Height = 0.2!
        Me.Label263.Left = 5.5!
        Me.Label263.Name = "Label263"
        Me.Label263.Style = "font-size: 7pt; text-align: center"
        Me.Label263.Text = "65"
        Me.Label263.Top = 8.23!
        Me.Label263.Width = 0.3!
        '
        'Label3
        '
        Me.Label3.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Height = 0.2!
        Me.Label3.Left = 5.8!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 7pt; text-align: right"
        Me.Label3.Text = ""
        Me.Label3.Top = 8.23!
        Me.Label3.Width = 0.55!
        '
        'Label264
        '
        Me.Label264.Height = 0.2!
        Me.Label264.Left = 0!
        Me.Label264.Name = "Label264"
        Me.Label264.Style = "font-size: 7pt"
        Me.Label264.Text = "PVN summa, kas nav atskaitāma kā priekšnodoklis"
        Me.Label264.Top = 8.43!
        Me.Label264.Width = 4.6!
        '
        'Label265
        '
        Me.Label265.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label265.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label265.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label265.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label265.Height = 0.2!
        Me.Label265.Left = 5.5!
        Me.Label265.Name = "Label265"
        Me.Label265.Style = "font-size: 7pt; text-align: center"
        Me.Label265.Text = "66"
        Me.Label265.Top = 8.43!
        Me.Label265.Width = 0.3!
        '
        'Label284
        '
        Me.Label284.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label284.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label284.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label284.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label284.Height = 0.2!
        Me.Label284.Left = 5.8!
        Me.Label284.Name = "Label284"
        Me.Label284.Style = "font-size: 7pt; text-align: right"
        Me.Label284.Text = ""
        Me.Label284.Top = 8.43!
        Me.Label284.Width = 0.55!
        '
        'Label266
        '
        Me.Label266.Height = 0.2!
        Me.Label266.Left = 0!
        Me.Label266.Name = "Label266"
        Me.Label266.Style = "font-size: 7pt"
        Me.Label266.Text = "Korekcijas(iepr.aprēķ.nod.samazinājums un atskait.priekšn.samazinājums)"
        Me.Label266.Top = 8.63!
        Me.Label266.Width = 4.6!
        '
        'Label267
        '
        Me.Label267.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label267.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label267.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label267.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label267.Height = 0.2!
        Me.Label267.Left = 5.5!
        Me.Label267.Name = "Label267"
        Me.Label267.Style = "font-size: 7pt; text-align: center"
        Me.Label267.Text = "67"
        Me.Label267.Top = 8.63!
        Me.Label267.Width = 0.3!
        '
        'Label290
        '
        Me.Label290.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label290.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label290.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label290.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label290.Height = 0.2!
        Me.Label290.Left = 5.8!
        Me.Label290.Name = "Label290"
        Me.Label290.Style = "font-size: 7pt; text-align: right"
        Me.Label290.Text = ""
        Me.Label290.Top = 8.63!
        Me.Label290.Width = 0.55!
        '
        'Label268
        '
        Me.Label268.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label268.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label268.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label268.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label268.Height = 0.2!
        Me.Label268.Left = 6.35!
        Me.Label268.Name = "Label268"
        Me.Label268.Style = "font-size: 7pt; text-align: center"
        Me.Label268.Text = "57"
        Me.Label268.Top = 8.63!
        Me.Label268.Width = 0.3!
        '
        'Label291
        '
        Me.Label291.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label291.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label291.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label291.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label291.Height = 0.2!
        Me.Label291.Left = 6.65!
        Me.Label291.Name = "Label291"
        Me.Label291.Style = "font-size: 7pt; text-align: right"
        Me.Label291.Text = ""
        Me.Label291.Top = 8.63!
        Me.Label291.Width = 0.55!
        '
        'Label279
        '
        Me.Label279.Height = 0.2!
        Me.Label279.Left = 0!
        Me.Label279.Name = "Label279"
        Me.Label279.Style = "font-size: 7pt; font-weight: bold"
        Me.Label279.Text = "KOPSUMMA(atskaitāmais priekšnodoklis un aprēķinātais nodoklis)"
        Me.Label279.Top = 8.83!
        Me.Label279.Width = 4.6!
        '
        'Label281
        '
        Me.Label281.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label281.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label281.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label281.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label281.Height = 0.2!
        Me.Label281.Left = 5.5!
        Me.Label281.Name = "Label281"
        Me.Label281.Style = "font-size: 7pt; text-align: center"
        Me.Label281.Text = "(P)"
        Me.Label281.Top = 8.83!
        Me.Label281.Width = 0.3!
        '
        'Label308
        '
        Me.Label308.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label308.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label308.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label308.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label308.Height = 0.2!
        Me.Label308.Left = 5.8!
        Me.Label308.Name = "Label308"
        Me.Label308.Style = "font-size: 7pt; text-align: right"
        Me.Label308.Text = ""
        Me.Label308.Top = 8.83!
        Me.Label308.Width = 0.55!
        '
        'Label282
        '
        Me.Label282.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label282.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label282.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label282.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label282.Height = 0.2!
        Me.Label282.Left = 6.35!
        Me.Label282.Name = "Label282"
        Me.Label282.Style = "font-size: 7pt; text-align: center"
        Me.Label282.Text = "(S)"
        Me.Label282.Top = 8.83!
        Me.Label282.Width = 0.3!
        '
        'Label309
        '
        Me.Label309.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label309.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label309.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label309.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label309.Height = 0.2!
        Me.Label309.Left = 6.65!
        Me.Label309.Name = "Label309"
        Me.Label309.Style = "font-size: 7pt; text-align: right"
        Me.Label309.Text = ""
        Me.Label309.Top = 8.83!
        Me.Label309.Width = 0.55!
        '
        'Label283
        '
        Me.Label283.Height = 0.2!
        Me.Label283.Left = 0!
        Me.Label283.Name = "Label283"
        Me.Label283.Style = "font-size: 7pt; font-weight: bold"
        Me.Label283.Text = "No budžeta atm.nod.summa vai uz nāk.taks.periodu att.nod.summa, ja P>S"
        Me.Label283.Top = 9.03!
        Me.Label283.Width = 4.6!
        '
        'Label285
        '
        Me.Label285.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Height = 0.2!
        Me.Label285.Left = 5.5!
        Me.Label285.Name = "Label285"
        Me.Label285.Style = "font-size: 7pt; text-align: center"
        Me.Label285.Text = "70"
        Me.Label285.Top = 9.03!
        Me.Label285.Width = 0.3!
        '
        'Label310
        '
        Me.Label310.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label310.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label310.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label310.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label310.Height = 0.2!
        Me.Label310.Left = 5.8!
        Me.Label310.Name = "Label310"
        Me.Label310.Style = "font-size: 7pt; text-align: right"
        Me.Label310.Text = ""
        Me.Label310.Top = 9.03!
        Me.Label310.Width = 0.55!
        '
        'Label286
        '
        Me.Label286.Height = 0.2!
        Me.Label286.Left = 0!
        Me.Label286.Name = "Label286"
        Me.Label286.Style = "font-size: 7pt; font-weight: bold"
        Me.Label286.Text = "Budžetā maksājamā nodokļa summa, ja P<S"
        Me.Label286.Top = 9.23!
        Me.Label286.Width = 4.6!
        '
        'Label287
        '
        Me.Label287.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Height = 0.2!
        Me.Label287.Left = 6.35!
        Me.Label287.Name = "Label287"
        Me.Label287.Style = "font-size: 7pt; text-align: center"
        Me.Label287.Text = "80"
        Me.Label287.Top = 9.23!
        Me.Label287.Width = 0.3!
        '
        'Label311
        '
        Me.Label311.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label311.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label311.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label311.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label311.Height = 0.2!
        Me.Label311.Left = 6.65!
        Me.Label311.Name = "Label311"
        Me.Label311.Style = "font-size: 7pt; text-align: right"
        Me.Label311.Text = ""
        Me.Label311.Top = 9.23!
        Me.Label311.Width = 0.55!
        '
        'PageBreak1
        '
        Me.PageBreak1.Height = 0.01!
        Me.PageBreak1.Left = 0!
        Me.PageBreak1.Name = "PageBreak1"
        Me.PageBreak1.Top = 9.58!
        Me.PageBreak1.Width = 7.2!
        '
        'Label288
        '
        Me.Label288.Height = 0.18!
        Me.Label288.Left = 0!
        Me.Label288.Name = "Label288"
        Me.Label288.Style = "font-size: 8pt"
        Me.Label288.Text = "Nodokļu maksātāja reģistrācijas numurs:  LV"
        Me.Label288.Top = 9.63!
        Me.Label288.Width = 3!
        '
        'Label280
        '
        Me.Label280.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label280.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label280.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label280.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label280.Height = 0.2!
        Me.Label280.Left = 3!
        Me.Label280.Name = "Label280"
        Me.Label280.Style = "font-size: 9pt; text-align: center"
        Me.Label280.Text = ""
        Me.Label280.Top = 9.63!
        Me.Label280.Width = 0.2!
        '
        'Label278
        '
        Me.Label278.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label278.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label278.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label278.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label278.Height = 0.2!
        Me.Label278.Left = 3.2!
        Me.Label278.Name = "Label278"
        Me.Label278.Style = "font-size: 9pt; text-align: center"
        Me.Label278.Text = ""
        Me.Label278.Top = 9.63!
        Me.Label278.Width = 0.2!
        '
        'Label277
        '
        Me.Label277.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label277.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label277.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label277.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label277.Height = 0.2!
        Me.Label277.Left = 3.4!
        Me.Label277.Name = "Label277"
        Me.Label277.Style = "font-size: 9pt; text-align: center"
        Me.Label277.Text = ""
        Me.Label277.Top = 9.63!
        Me.Label277.Width = 0.2!
        '
        'Label276
        '
        Me.Label276.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label276.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label276.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label276.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label276.Height = 0.2!
        Me.Label276.Left = 3.6!
        Me.Label276.Name = "Label276"
        Me.Label276.Style = "font-size: 9pt; text-align: center"
        Me.Label276.Text = ""
        Me.Label276.Top = 9.63!
        Me.Label276.Width = 0.2!
        '
        'Label275
        '
        Me.Label275.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label275.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label275.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label275.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label275.Height = 0.2!
        Me.Label275.Left = 3.8!
        Me.Label275.Name = "Label275"
        Me.Label275.Style = "font-size: 9pt; text-align: center"
        Me.Label275.Text = ""
        Me.Label275.Top = 9.63!
        Me.Label275.Width = 0.2!
        '
        'Label274
        '
        Me.Label274.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label274.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label274.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label274.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label274.Height = 0.2!
        Me.Label274.Left = 4!
        Me.Label274.Name = "Label274"
        Me.Label274.Style = "font-size: 9pt; text-align: center"
        Me.Label274.Text = ""
        Me.Label274.Top = 9.63!
        Me.Label274.Width = 0.2!
        '
        'Label273
        '
        Me.Label273.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label273.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label273.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label273.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label273.Height = 0.2!
        Me.Label273.Left = 4.2!
        Me.Label273.Name = "Label273"
        Me.Label273.Style = "font-size: 9pt; text-align: center"
        Me.Label273.Text = ""
        Me.Label273.Top = 9.63!
        Me.Label273.Width = 0.2!
        '
        'Label272
        '
        Me.Label272.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label272.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label272.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label272.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label272.Height = 0.2!
        Me.Label272.Left = 4.4!
        Me.Label272.Name = "Label272"
        Me.Label272.Style = "font-size: 9pt; text-align: center"
        Me.Label272.Text = ""
        Me.Label272.Top = 9.63!
        Me.Label272.Width = 0.2!
        '
        'Label271
        '
        Me.Label271.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label271.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label271.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label271.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label271.Height = 0.2!
        Me.Label271.Left = 4.6!
        Me.Label271.Name = "Label271"
        Me.Label271.Style = "font-size: 9pt; text-align: center"
        Me.Label271.Text = ""
        Me.Label271.Top = 9.63!
        Me.Label271.Width = 0.2!
        '
        'Label270
        '
        Me.Label270.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label270.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label270.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label270.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label270.Height = 0.2!
        Me.Label270.Left = 4.8!
        Me.Label270.Name = "Label270"
        Me.Label270.Style = "font-size: 9pt; text-align: center"
        Me.Label270.Text = ""
        Me.Label270.Top = 9.63!
        Me.Label270.Width = 0.2!
        '
        'Label269
        '
        Me.Label269.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label269.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label269.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label269.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label269.Height = 0.2!
        Me.Label269.Left = 5!
        Me.Label269.Name = "Label269"
        Me.Label269.Style = "font-size: 9pt; text-align: center"
        Me.Label269.Text = ""
        Me.Label269.Top = 9.63!
        Me.Label269.Width = 0.2!
        '
        'Label289
        '
        Me.Label289.Height = 0.34!
        Me.Label289.Left = 0!
        Me.Label289.Name = "Label289"
        Me.Label289.Style = "font-size: 8pt"
        Me.Label289.Text = "Pārmaksātā PVN summa, kas pārsniedz 1422.87 euro un ir izveidojusies par iekšzemē piegādātajām precēm:"
        Me.Label289.Top = 9.98!
        Me.Label289.Width = 5.3!
        '
        'Label9
        '
        Me.Label9.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Height = 0.2!
        Me.Label9.Left = 5.4!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 8pt; text-align: right"
        Me.Label9.Text = ""
        Me.Label9.Top = 9.98!
        Me.Label9.Width = 1.2!
        '
        'Label343
        '
        Me.Label343.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label343.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label343.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label343.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label343.Height = 0.2!
        Me.Label343.Left = 0!
        Me.Label343.Name = "Label343"
        Me.Label343.Style = "font-size: 9pt; text-align: center"
        Me.Label343.Text = ""
        Me.Label343.Top = 10.38!
        Me.Label343.Width = 0.2!
        '
        'Label293
        '
        Me.Label293.Height = 0.18!
        Me.Label293.Left = 0.3!
        Me.Label293.Name = "Label293"
        Me.Label293.Style = "font-size: 8pt"
        Me.Label293.Text = "Pārskaitīt pārmaksāto PVN summu uz norēķinu kontu"
        Me.Label293.Top = 10.38!
        Me.Label293.Width = 3.2!
        '
        'Label296
        '
        Me.Label296.Height = 0.18!
        Me.Label296.Left = 3.6!
        Me.Label296.Name = "Label296"
        Me.Label296.Style = "font-size: 8pt"
        Me.Label296.Text = "Pārskaitāmā summa:"
        Me.Label296.Top = 10.38!
        Me.Label296.Width = 1.3!
        '
        'Label346
        '
        Me.Label346.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label346.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label346.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label346.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label346.Height = 0.2!
        Me.Label346.Left = 4.9!
        Me.Label346.Name = "Label346"
        Me.Label346.Style = "font-size: 8pt; text-align: right"
        Me.Label346.Text = ""
        Me.Label346.Top = 10.38!
        Me.Label346.Width = 1.2!
        '
        'Label297
        '
        Me.Label297.Height = 0.18!
        Me.Label297.Left = 0!
        Me.Label297.Name = "Label297"
        Me.Label297.Style = "font-size: 8pt"
        Me.Label297.Text = "Konta Nr. IBAN:"
        Me.Label297.Top = 10.68!
        Me.Label297.Width = 1.2!
        '
        'Label348
        '
        Me.Label348.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label348.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label348.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label348.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label348.Height = 0.2!
        Me.Label348.Left = 1.2!
        Me.Label348.Name = "Label348"
        Me.Label348.Style = "font-size: 9pt; text-align: center"
        Me.Label348.Text = ""
        Me.Label348.Top = 10.68!
        Me.Label348.Width = 0.22!
        '
        'Label349
        '
        Me.Label349.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label349.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label349.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label349.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label349.Height = 0.2!
        Me.Label349.Left = 1.42!
        Me.Label349.Name = "Label349"
        Me.Label349.Style = "font-size: 9pt; text-align: center"
        Me.Label349.Text = ""
        Me.Label349.Top = 10.68!
        Me.Label349.Width = 0.22!
        '
        'Label350
        '
        Me.Label350.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label350.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label350.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label350.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label350.Height = 0.2!
        Me.Label350.Left = 1.64!
        Me.Label350.Name = "Label350"
        Me.Label350.Style = "font-size: 9pt; text-align: center"
        Me.Label350.Text = ""
        Me.Label350.Top = 10.68!
        Me.Label350.Width = 0.22!
        '
        'Label351
        '
        Me.Label351.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label351.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label351.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label351.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label351.Height = 0.2!
        Me.Label351.Left = 1.86!
        Me.Label351.Name = "Label351"
        Me.Label351.Style = "font-size: 9pt; text-align: center"
        Me.Label351.Text = ""
        Me.Label351.Top = 10.68!
        Me.Label351.Width = 0.22!
        '
        'Label352
        '
        Me.Label352.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label352.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label352.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label352.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label352.Height = 0.2!
        Me.Label352.Left = 2.08!
        Me.Label352.Name = "Label352"
        Me.Label352.Style = "font-size: 9pt; text-align: center"
        Me.Label352.Text = ""
        Me.Label352.Top = 10.68!
        Me.Label352.Width = 0.22!
        '
        'Label353
        '
        Me.Label353.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label353.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label353.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label353.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label353.Height = 0.2!
        Me.Label353.Left = 2.3!
        Me.Label353.Name = "Label353"
        Me.Label353.Style = "font-size: 9pt; text-align: center"
        Me.Label353.Text = ""
        Me.Label353.Top = 10.68!
        Me.Label353.Width = 0.22!
        '
        'Label354
        '
        Me.Label354.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label354.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label354.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label354.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label354.Height = 0.2!
        Me.Label354.Left = 2.52!
        Me.Label354.Name = "Label354"
        Me.Label354.Style = "font-size: 9pt; text-align: center"
        Me.Label354.Text = ""
        Me.Label354.Top = 10.68!
        Me.Label354.Width = 0.22!
        '
        'Label355
        '
        Me.Label355.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label355.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label355.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label355.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label355.Height = 0.2!
        Me.Label355.Left = 2.74!
        Me.Label355.Name = "Label355"
        Me.Label355.Style = "font-size: 9pt; text-align: center"
        Me.Label355.Text = ""
        Me.Label355.Top = 10.68!
        Me.Label355.Width = 0.22!
        '
        'Label356
        '
        Me.Label356.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label356.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label356.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label356.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label356.Height = 0.2!
        Me.Label356.Left = 2.96!
        Me.Label356.Name = "Label356"
        Me.Label356.Style = "font-size: 9pt; text-align: center"
        Me.Label356.Text = ""
        Me.Label356.Top = 10.68!
        Me.Label356.Width = 0.22!
        '
        'Label357
        '
        Me.Label357.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label357.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label357.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label357.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label357.Height = 0.2!
        Me.Label357.Left = 3.18!
        Me.Label357.Name = "Label357"
        Me.Label357.Style = "font-size: 9pt; text-align: center"
        Me.Label357.Text = ""
        Me.Label357.Top = 10.68!
        Me.Label357.Width = 0.22!
        '
        'Label358
        '
        Me.Label358.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label358.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label358.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label358.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label358.Height = 0.2!
        Me.Label358.Left = 3.4!
        Me.Label358.Name = "Label358"
        Me.Label358.Style = "font-size: 9pt; text-align: center"
        Me.Label358.Text = ""
        Me.Label358.Top = 10.68!
        Me.Label358.Width = 0.22!
        '
        'Label359
        '
        Me.Label359.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label359.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label359.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label359.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label359.Height = 0.2!
        Me.Label359.Left = 3.62!
        Me.Label359.Name = "Label359"
        Me.Label359.Style = "font-size: 9pt; text-align: center"
        Me.Label359.Text = ""
        Me.Label359.Top = 10.68!
        Me.Label359.Width = 0.22!
        '
        'Label360
        '
        Me.Label360.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label360.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label360.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label360.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label360.Height = 0.2!
        Me.Label360.Left = 3.84!
        Me.Label360.Name = "Label360"
        Me.Label360.Style = "font-size: 9pt; text-align: center"
        Me.Label360.Text = ""
        Me.Label360.Top = 10.68!
        Me.Label360.Width = 0.22!
        '
        'Label361
        '
        Me.Label361.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label361.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label361.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label361.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label361.Height = 0.2!
        Me.Label361.Left = 4.06!
        Me.Label361.Name = "Label361"
        Me.Label361.Style = "font-size: 9pt; text-align: center"
        Me.Label361.Text = ""
        Me.Label361.Top = 10.68!
        Me.Label361.Width = 0.22!
        '
        'Label362
        '
        Me.Label362.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label362.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label362.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label362.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label362.Height = 0.2!
        Me.Label362.Left = 4.28!
        Me.Label362.Name = "Label362"
        Me.Label362.Style = "font-size: 9pt; text-align: center"
        Me.Label362.Text = ""
        Me.Label362.Top = 10.68!
        Me.Label362.Width = 0.22!
        '
        'Label363
        '
        Me.Label363.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label363.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label363.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label363.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label363.Height = 0.2!
        Me.Label363.Left = 4.5!
        Me.Label363.Name = "Label363"
        Me.Label363.Style = "font-size: 9pt; text-align: center"
        Me.Label363.Text = ""
        Me.Label363.Top = 10.68!
        Me.Label363.Width = 0.22!
        '
        'Label364
        '
        Me.Label364.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label364.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label364.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label364.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label364.Height = 0.2!
        Me.Label364.Left = 4.72!
        Me.Label364.Name = "Label364"
        Me.Label364.Style = "font-size: 9pt; text-align: center"
        Me.Label364.Text = ""
        Me.Label364.Top = 10.68!
        Me.Label364.Width = 0.22!
        '
        'Label365
        '
        Me.Label365.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label365.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label365.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label365.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label365.Height = 0.2!
        Me.Label365.Left = 4.94!
        Me.Label365.Name = "Label365"
        Me.Label365.Style = "font-size: 9pt; text-align: center"
        Me.Label365.Text = ""
        Me.Label365.Top = 10.68!
        Me.Label365.Width = 0.22!
        '
        'Label366
        '
        Me.Label366.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label366.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label366.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label366.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label366.Height = 0.2!
        Me.Label366.Left = 5.16!
        Me.Label366.Name = "Label366"
        Me.Label366.Style = "font-size: 9pt; text-align: center"
        Me.Label366.Text = ""
        Me.Label366.Top = 10.68!
        Me.Label366.Width = 0.22!
        '
        'Label367
        '
        Me.Label367.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label367.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label367.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label367.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label367.Height = 0.2!
        Me.Label367.Left = 5.38!
        Me.Label367.Name = "Label367"
        Me.Label367.Style = "font-size: 9pt; text-align: center"
        Me.Label367.Text = ""
        Me.Label367.Top = 10.68!
        Me.Label367.Width = 0.22!
        '
        'Label368
        '
        Me.Label368.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label368.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label368.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label368.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label368.Height = 0.2!
        Me.Label368.Left = 5.6!
        Me.Label368.Name = "Label368"
        Me.Label368.Style = "font-size: 9pt; text-align: center"
        Me.Label368.Text = ""
        Me.Label368.Top = 10.68!
        Me.Label368.Width = 0.22!
        '
        'Label298
        '
        Me.Label298.Height = 0.18!
        Me.Label298.Left = 0!
        Me.Label298.Name = "Label298"
        Me.Label298.Style = "font-size: 8pt"
        Me.Label298.Text = "Atbildīgā amatpersona:"
        Me.Label298.Top = 11.08!
        Me.Label298.Width = 1.6!
        '
        'Label369
        '
        Me.Label369.Height = 0.2!
        Me.Label369.Left = 1.6!
        Me.Label369.Name = "Label369"
        Me.Label369.Style = "font-size: 8pt"
        Me.Label369.Text = ""
        Me.Label369.Top = 11.08!
        Me.Label369.Width = 2.4!
        '
        'Label299
        '
        Me.Label299.Height = 0.18!
        Me.Label299.Left = 4.1!
        Me.Label299.Name = "Label299"
        Me.Label299.Style = "font-size: 8pt"
        Me.Label299.Text = "Paraksts:"
        Me.Label299.Top = 11.08!
        Me.Label299.Width = 0.7!
        '
        'Label371
        '
        Me.Label371.Height = 0.2!
        Me.Label371.Left = 4.8!
        Me.Label371.Name = "Label371"
        Me.Label371.Style = "font-size: 8pt"
        Me.Label371.Text = ""
        Me.Label371.Top = 11.08!
        Me.Label371.Width = 2.3!
        '
        'Label302
        '
        Me.Label302.Height = 0.18!
        Me.Label302.Left = 0!
        Me.Label302.Name = "Label302"
        Me.Label302.Style = "font-size: 8pt"
        Me.Label302.Text = "Vārds, uzvārds:"
        Me.Label302.Top = 11.33!
        Me.Label302.Width = 1.6!
        '
        'Label373
        '
        Me.Label373.Height = 0.2!
        Me.Label373.Left = 1.6!
        Me.Label373.Name = "Label373"
        Me.Label373.Style = "font-size: 8pt"
        Me.Label373.Text = ""
        Me.Label373.Top = 11.33!
        Me.Label373.Width = 2.4!
        '
        'Label303
        '
        Me.Label303.Height = 0.18!
        Me.Label303.Left = 4.1!
        Me.Label303.Name = "Label303"
        Me.Label303.Style = "font-size: 8pt"
        Me.Label303.Text = "Tālrunis:"
        Me.Label303.Top = 11.33!
        Me.Label303.Width = 0.7!
        '
        'Label375
        '
        Me.Label375.Height = 0.2!
        Me.Label375.Left = 4.8!
        Me.Label375.Name = "Label375"
        Me.Label375.Style = "font-size: 8pt"
        Me.Label375.Text = ""
        Me.Label375.Top = 11.33!
        Me.Label375.Width = 2.3!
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
        'arpvn09pvn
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
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label122, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label123, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label124, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label125, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label127, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label128, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label119, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label131, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label133, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label135, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label137, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label139, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label151, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label150, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label149, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label148, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label147, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label146, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label145, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label144, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label143, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label142, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label161, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label164, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label193, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label195, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label196, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label169, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label198, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label199, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label201, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label202, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label170, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label203, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label204, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label173, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label205, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label207, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label176, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label208, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label210, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label211, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label213, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label179, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label214, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label216, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label182, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label217, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label219, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label185, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label220, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label222, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label188, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label223, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label225, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label191, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label226, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label228, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label194, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label229, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label231, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label197, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label232, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label234, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label200, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label235, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label236, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label237, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label238, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label239, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label206, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label240, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label241, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label209, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label242, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label243, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label244, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label245, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label212, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label246, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label247, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label215, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label248, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label249, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label218, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label250, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label251, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label252, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label253, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label221, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label254, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label255, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label224, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label256, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label257, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label227, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label258, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label259, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label230, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label260, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label261, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label233, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label262, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label263, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label264, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label265, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label284, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label266, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label267, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label290, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label268, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label291, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label279, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label281, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label308, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label282, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label309, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label283, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label285, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label310, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label286, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label287, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label311, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageBreak1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label288, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label280, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label278, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label277, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label276, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label275, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label274, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label273, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label272, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label271, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label270, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label269, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label289, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label343, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label293, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label296, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label346, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label297, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label348, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label349, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label350, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label351, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label352, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label353, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label354, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label355, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label356, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label357, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label358, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label359, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label360, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label361, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label362, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label363, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label364, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label365, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label366, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label367, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label368, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label298, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label369, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label299, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label371, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label302, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label373, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label303, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label375, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label388, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
