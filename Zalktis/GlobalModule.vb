' Defines a report layout and three classes that only hold values. SectionReport1 builds a page
' header, a detail band and a page footer in InitializeComponent, which its constructor calls. It
' also registers a Normal style that the three heading styles inherit from. ExceptionData and
' LicRegData have no logic of their own. GramatojumsData carries DataAnnotations attributes, so
' its rules apply only when a validator such as Validator.TryValidateObject checks an instance.
Imports System.ComponentModel.DataAnnotations

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Public Class SectionReport1
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The sections and style sheet exist only after InitializeComponent runs, so any constructor
    ''' code that touches them must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SectionReport1))
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0.25!
        Me.PageHeader.Name = "PageHeader"
        '
        'Detail
        '
        Me.Detail.Height = 2.0!
        Me.Detail.Name = "Detail"
        '
        'PageFooter
        '
        Me.PageFooter.Height = 0.25!
        Me.PageFooter.Name = "PageFooter"
        '
        'SectionReport1
        '
        Me.CompatibilityMode = GrapeCity.ActiveReports.Document.CompatibilityModes.CrossPlatform
        Me.MasterReport = False
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weigh" &
                    "t: normal; font-size: 10pt; color: Black; ddo-char-set: 204; ", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold; ", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-sty" &
                    "le: italic; ", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold; ", "Heading3", "Normal"))
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' These fields are assigned only inside InitializeComponent and stay Nothing until the
    ''' constructor has run.
    ''' </summary>
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
End Class

''' <summary>
''' Every property is auto-implemented: strings start as Nothing, numbers as 0 and dates as
''' Date.MinValue until a caller sets them.
''' </summary>
Public Class ExceptionData
    Public Property Datums As Date
    Public Property App As String
    Public Property AppVersion As String
    Public Property AppDate As Date
    Public Property ExType As Integer
    Public Property ExSource As String
    Public Property ExMethod As String
    Public Property ExStackTrace As String
    Public Property ExInnerExcep As String
    Public Property ExMessage As String
    Public Property UserMessage As String
    Public Property MachineName As String
    Public Property UserName As String
    Public Property LicInfo1 As Integer
    Public Property LicInfo2 As Integer
    Public Property licInfo3 As String
    Public Property OsName As String
    Public Property ReleaseID As String
    Public Property MonSize As String
    Public Property AppPath As String
    Public Property PathDB As String
    Public Property PathDBType As String
    Public Property NumericFormat As String
    Public Property MachineID As String
    Public Property IP As String
End Class

''' <summary>
''' Like ExceptionData, this class has no validation or defaults, so unset fields keep their type's
''' default value.
''' </summary>
Public Class LicRegData
    Public Property DateStamp As Date
    Public Property App As String
    Public Property AppVersion As String
    Public Property LicInfo1 As Integer
    Public Property LicInfo2 As Integer
    Public Property MachineName As String
    Public Property UserName As String
    Public Property IPAdrese As String
    Public Property MachineID As String
End Class



Public Class GramatojumsData
    ''' <summary>
    ''' Zīmes uz kura pamata tika veikts grāmatojums
    ''' </summary>
    <StringLength(50)>
    <Required(ErrorMessage:="Nav ievadīts Avots")> Public Property Avots As String
    <Required(ErrorMessage:="Nav ievadīts HronoID")> Public Property HronoID As Integer
    ''' <summary>
    ''' ("0-Operatīvs; 1-saskaņots ; -1-dzēsts")
    ''' </summary>
    Public Property Kontets As Integer
    Public Property Datums As Date
    Public Property SagDatums As Date
    Public Property DatumsTerm As Date
    ''' <summary>
    ''' Grāmatojuma tips (tiek norādīts no norādes)
    ''' </summary>
    Public Property Tips As Integer
    ''' <summary>
    ''' Dokumenta nosaukums
    ''' </summary>
    Public Property DocName As String
    Public Property DocNr As String
    Public Property ValutasKods As String
    Public Property PersonalID As Integer
    Public Property Pamatojums As String
    Public Property Rezerve1 As String
    Public Property Rezerve2 As String
    Public Property Rezerve3 As String
    Public Property Fadr As String
    Public Property Kadr As String
    Public Property Links As String
    ''' <summary>
    ''' Neither list is created here, so callers must assign both before adding items. The validator
    ''' does not recurse into the list contents.
    ''' </summary>
    Public Property Hronokonts As List(Of HronokontData)
    Public Property PZRevizīti As List(Of PZrekvizitiData)
End Class
