Imports Zalktis
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Namespace Global.Bribezo
Partial Public Class arpvn06
    Inherits SectionReport

    ''' <summary>
    ''' Declaring a field WithEvents makes Visual Basic wrap it in a property: assigning a new
    ''' control detaches any handlers bound with a Handles clause from the old object and attaches
    ''' them to the new one. If WithEvents is removed, any Handles clause that names the field stops
    ''' compiling. Each field is Nothing until a control is assigned, so reading Text or a layout
    ''' property before then throws a NullReferenceException. Friend lets any code in the same
    ''' assembly set these labels, and the Partial class shares them across all its declarations.
    ''' </summary>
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
    ''' <summary>
    ''' Label191 through Label235 are all SectionReportModel.Label controls. A label shows fixed or
    ''' assigned text and binds to no data unless its DataField is set, so its value is whatever was
    ''' last written to Text before the report renders.
    ''' </summary>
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
    ''' <summary>
    ''' Line85 is a SectionReportModel.Line, which draws a straight rule between two points instead
    ''' of text. Code that loops over this run of fields and casts each one to Label must skip it,
    ''' or the cast fails with an InvalidCastException.
    ''' </summary>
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
    ''' <summary>
    ''' Label246 and Label247 come before Label245, so the numbers in these names do not follow
    ''' declaration order. Neither the name sequence nor the field order gives a control's position
    ''' on the page; only each control's own Top and Left values do.
    ''' </summary>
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
    ''' <summary>
    ''' PageBreak1 is an ActiveReports PageBreak control. When its section renders, content below
    ''' the break's vertical position moves to a new page. Changing its Top, or moving controls
    ''' across it, changes which page those controls print on.
    ''' </summary>
    Friend WithEvents PageBreak1 As GrapeCity.ActiveReports.SectionReportModel.PageBreak
    ''' <summary>
    ''' Label263 through Label267 are declared after PageBreak1. Declaration order does not place
    ''' them after the break on the page; their own Top values, compared with the break's position,
    ''' decide that.
    ''' </summary>
    Friend WithEvents Label263 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label264 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label265 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label266 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label267 is the last control field of arpvn06. A newly added control needs its own
    ''' WithEvents field here before Handles clauses or other code in the assembly can refer to it
    ''' by name.
    ''' </summary>
    Friend WithEvents Label267 As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
End Namespace
