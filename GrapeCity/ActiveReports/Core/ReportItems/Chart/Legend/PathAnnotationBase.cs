/*
 * Builds a path-based annotation from a plot definition, turning named presets or raw path
 * expressions into IPath objects and choosing a join point, all in the constructor. The
 * constructor fills the preset table and reads angle, width and height from the option. It then
 * runs paths_set to build the paths and the join, and __configure to copy them with the fill and
 * line styles onto the PathAnnotation. ApplySizeAndRotation later copies the stored size and angle
 * onto that annotation.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class PathAnnotationBase<T, OwnerT, LayoutStrategyT> : AnnotationCoordinateView<T, OwnerT, LayoutStrategyT>, ISizedModel
        where T : CartesianPlotDefinition
        where OwnerT : IOverlayDefinition
        where LayoutStrategyT : AnnotationOverlayHost, IDefinitionProvider<OwnerT>, IDataSource<T>
    {
        private double _width;
        private double _height;
        private double? _angle;
        private readonly List<IPath> _path;
        private IPoint2 _join;
        /// <summary>
        /// Preset names map to a path expression and a default join point. Lookups are
        /// case-sensitive, so any other spelling is treated as a raw expression.
        /// </summary>
        private readonly Dictionary<string, PathEntry> _definitionMap;

        public PathAnnotationBase(LayoutStrategyT layoutStrategy, GroupView parent)
            : base(layoutStrategy, parent)
        {
            this._path = new List<IPath>();
            // The table must exist before paths_set runs, which is why it is filled first.
            this._definitionMap = new Dictionary<string, PathEntry>()
            {
                { "star", new PathEntry("star", "FP_STARV2019.R1_Star", GeometryFactory.buildPoint(47, 30)) },
                { "heart", new PathEntry("heart", "FP_HEARTV2019.R1.33a_Heart2019", GeometryFactory.buildPoint(47, 30)) },
                { "sun", new PathEntry("sun", "FP_SUNV2019.R1.33a_Sun2019", GeometryFactory.buildPoint(47, 0)) }
            };

            var definition = GetOption();
            this.angle = definition.angle;
            this.width = definition.width;
            this.height = definition.height;
            // paths_set must run before __configure, because __configure copies the join and the
            // path list built here onto the annotation.
            this.paths_set();
            this.__configure();
        }

        /// <summary>
        /// Size and angle are stored once from the option at construction, not re-evaluated through
        /// rule values as in the shape and image annotations.
        /// </summary>
        public double height
        {
            get
            {
                return _height;
            }
            set
            {
                if (this._height != value)
                {
                    this._height = value;
                }
            }
        }

        public double width
        {
            get
            {
                return this._width;
            }
            set
            {
                if (this._width != value)
                {
                    this._width = value;
                }
            }
        }

        public double? angle
        {
            get
            {
                return this._angle;
            }
            set
            {
                if (this._angle != value)
                {
                    this._angle = value;
                }
            }
        }
        public List<IPath> GetPaths()
        {
            return this._path;
        }

        public IPoint2 GetJoin()
        {
            return this._join;
        }


        public PathAnnotation _pathsAnnotation()
        {
            return this.annotation as PathAnnotation;
        }

        protected override IAnnotation CreateAnnotationPosition()
        {
            return new PathAnnotation()
            {
                position = this.GetOption().position,
                placement = this.GetOption().placement
            };
        }
        private void __configure()
        {
            var definition = this.GetOption();
            var p = _pathsAnnotation();
            p.join = this.GetJoin();
            p.paths = this.GetPaths();
            p.fillType = definition.fillType;
            p.lineCap = definition.lineCap;
            p.lineJoin = definition.lineJoin;
        }

        private void paths_set()
        {
            var definition = this.GetOption();
            var paths = definition.path;
            // With no path list, the path list stays empty and the join stays null.
            if (paths != null)
            {
                var definitionMap = this._definitionMap;
                var join = definition.join;
                // An explicit join is parsed only when it is non-empty. If parsing yields null,
                // the join stays unset and may then be filled from a preset.
                if (join != null)
                {
                    if (join != "")
                    {
                        var dp = ChartGeometryHelpers._parseCoordinateValue(join);
                        if (dp != null)
                        {
                            _join = GeometryFactory.buildPoint(dp.x, dp.y);
                        }
                    }
                }

                foreach (var value in paths)
                {
                    if (definitionMap.ContainsKey(value))
                    {
                        var subject = DictionaryExtensions.get<string, PathEntry>(definitionMap, value);
                        IPath _path;
                        // Only the first preset met while the join is still null supplies it, as a
                        // clone of the preset's point. Example: paths heart then star with no join
                        // give heart's point as the join, and both expressions are appended in
                        // order.
                        if (_join == null)
                        {
                            _join = subject.Path.clone();
                        }
                        _path = PathBuilder2._defaultPathBuilder._buildPathFromExpression(subject.Expression);
                        ArrayExtensions.Append(this._path, new IPath[] { _path });
                    }
                    else
                    {
                        // Values that are not preset names are built directly as path expressions
                        // and never set the join.
                        var _path = PathBuilder2._defaultPathBuilder._buildPathFromExpression(value);
                        ArrayExtensions.Append(this._path, new IPath[] { _path });
                    }
                }
            }
        }
        protected override void ApplySizeAndRotation(IAnnotation annotationPositionPath)
        {
            (annotationPositionPath as PathAnnotation).rotate = this.angle;
            (annotationPositionPath as PathAnnotation).width = this.width;
            (annotationPositionPath as PathAnnotation).height = this.height;
        }
    }
}
