/*
 * Keeps a path as an expression string and builds its path commands lazily, on the first read of
 * commands, through the default PathCommandBuilder. The built list is stored in the inherited
 * CommandList and reused on later reads. Two instances are equal when their expression text is
 * equal; the built commands are not compared.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PathDataExpression : PathData2, IPathExpression, IPath, IEqualityChecker<IPath>
    {
        #region 字段

        private string _expression;
        #endregion

        #region 构造函数

        public PathDataExpression(string pathExpression = null) : base(null)
        {
            // A null argument is stored as the empty string, so _getExpression never returns null
            // and a missing expression skips command building in the same way as an empty one.
            _expression = pathExpression ?? "";
        }

        #endregion

        #region 属性

        public override System.Collections.Generic.List<IPathCommand> commands
        {
            get
            {
                if (_getExpression() != "")
                    if (CommandList.Count == 0)
                    {
                        var list = PathCommandBuilder._defaultPathCommandBuilder
                            ._buildPathCommands(_expression);
                        // A null builder result is replaced with an empty list, so callers of
                        // commands never receive null.
                        CommandList = list != null ? list : new System.Collections.Generic.List<IPathCommand>();
                    }

                return CommandList;
            }
        }

        #endregion

        #region 特定功能

        public string _getExpression() => _expression;
        #endregion

        #region 方法实现

        public override bool equalsWith(IPath other)
        {
            if (other == null)
                return false;

            if ((object)this == other)
                return true;

            // Only another PathDataExpression can be equal; a different path type with the same
            // commands gives false.
            if (other is PathDataExpression)
                return _getExpression() == (other as PathDataExpression)._getExpression();

            return false;
        }
        #endregion
    }
}
