/*
 * Holds a pair of direction vectors, one for x and one for y, that can be read and replaced
 * freely.
 */
using GrapeCity.ActiveReports.Core.Rendering;
using System.Numerics;
using System.Dynamic;
using System.Text.Json;
using System.Text.Encodings.Web;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.TypeScript;
using GrapeCity.DataVisualization.Infrastructure;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.ActiveReports;
using Control = GrapeCity.DataVisualization.TypeScript.TsObject;
using Font = GrapeCity.ActiveReports.Core.Rendering.Types.Font;
using State = GrapeCity.ActiveReports.Core.ReportItems.Chart.ActiveReports.State;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend{
internal class DirectionPair{
private Vector2D  _xDir;private Vector2D  _yDir;
/// <summary>
/// Assigns through the property setters, so the stored values are exactly the arguments.
/// </summary>
public DirectionPair (Vector2D  xDirection ,Vector2D  yDirection ){xDir =xDirection ;yDir =yDirection ;}
public  Vector2D  xDir{get {return _xDir;}set {_xDir=value;}}
public  Vector2D  yDir{get {return _yDir;}set {_yDir=value;}}
}
}
