/*
 * Holds one path preset: its name, the path expression to build, and the point used as the default
 * join when the definition gives none.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PathEntry
    {
        string _name;
        string _path;
        IPoint2 _point;

        public PathEntry(string name, string path, IPoint2 point)
        {
            this.Key = name;
            this.Expression = path;
            // Despite its name, Path holds a point, which PathAnnotationBase clones as the join
            // candidate.
            this.Path = point;
        }
        public string Key
        {
            set
            {
                this._name = value;
            }
        }
        public string Expression
        {
            get
            {
                return this._path;
            }
            set
            {
                this._path = value;
            }
        }

        public IPoint2 Path
        {
            get
            {
                return this._point;
            }
            set
            {
                this._point = value;
            }
        }
    }
}
