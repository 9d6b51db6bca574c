using System;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PathCommandBuilder : IPathCommandBuilder
    {
        public static readonly IPathCommandBuilder _defaultPathCommandBuilder = new PathCommandBuilder();

        public PathCommandBuilder()
        {
        }

        private IMoveToPathCommand ParseMoveToCommand(string command, string xText, string yText, System.Collections.Generic.List<IPathCommand> pathCommands)
        {
            double currentX, currentY;
            if (NumberUtil.isNaN(NumberUtil.parseFloat(xText)))
                throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), new object[] { xText });
            if (NumberUtil.isNaN(NumberUtil.parseFloat(yText)))
                throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), new object[] { yText });

            bool relative = EmbeddedArrays.GetInt(0) != 0;
            double x = NumberUtil.parseFloat(xText);
            double y = NumberUtil.parseFloat(yText);

            if (command == ResourceStrings.LookupString("", 61886))
            {
                relative = true;
                currentX = PathCommandUtil._getPathCommandsCurrentX(pathCommands);
                currentY = PathCommandUtil._getPathCommandsCurrentY(pathCommands);
            }
            else
            {
                currentX = 0;
                currentY = 0;
            }

            return _buildMoveToPathCommand(x, y, relative, currentX,
                currentY);
        }

        private ILinePathCommand ParseLineToCommand(string command, string xText, string yText, System.Collections.Generic.List<IPathCommand> pathCommands)
        {
            double currentX, currentY;
            if (NumberUtil.isNaN(NumberUtil.parseFloat(xText)) || NumberUtil.isNaN(NumberUtil.parseFloat(yText)))
                throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), Array.Empty<object>());

            bool relative = EmbeddedArrays.GetInt(0) != 0;
            double x = NumberUtil.parseFloat(xText);
            double y = NumberUtil.parseFloat(yText);

            if (command == ResourceStrings.LookupString("", 63081))
            {
                relative = true;
                currentX = PathCommandUtil._getPathCommandsCurrentX(pathCommands);
                currentY = PathCommandUtil._getPathCommandsCurrentY(pathCommands);
            }
            else
            {
                currentX = 0;
                currentY = 0;
            }

            return _buildLineToPathCommand(x, y, relative, currentX,
                currentY);
        }

        private ILinePathCommand ParseHorizontalLineToCommand(string command, string xText, System.Collections.Generic.List<IPathCommand> pathCommands)
        {
            double currentX, currentY;
            if (NumberUtil.isNaN(NumberUtil.parseFloat(xText)))
                throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), new object[] { xText });

            bool relative = EmbeddedArrays.GetInt(0) != 0;
            double x = NumberUtil.parseFloat(xText);

            currentY = PathCommandUtil._getPathCommandsCurrentY(pathCommands);
            if (command == ResourceStrings.LookupString("", 58031))
            {
                relative = true;
                currentX = PathCommandUtil._getPathCommandsCurrentX(pathCommands);
            }
            else
            {
                currentX = 0;
            }

            return _buildHorizontalLineToPathCommand(x, currentY, relative, currentX);
        }

        private ILinePathCommand ParseVerticalLineToCommand(string command, string yText, System.Collections.Generic.List<IPathCommand> pathCommands)
        {
            double currentX, currentY;
            if (NumberUtil.isNaN(NumberUtil.parseFloat(yText)))
                throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), new object[] { yText });

            bool relative = EmbeddedArrays.GetInt(0) != 0;
            double y = NumberUtil.parseFloat(yText);

            currentX = PathCommandUtil._getPathCommandsCurrentX(pathCommands);
            if (command == ResourceStrings.LookupString("", 62671))
            {
                relative = true;
                currentY = PathCommandUtil._getPathCommandsCurrentY(pathCommands);
            }
            else
            {
                currentY = 0;
            }

            return _buildVerticalLineToPathCommand(y, currentX, relative, currentY);
        }

        private ICubicCurvePathCommand ParseCurveToCommand(string command, string cpx1Text, string cpy1Text, string cpx2Text, string cpy2Text, string xText, string yText, System.Collections.Generic.List<IPathCommand> pathCommands)
        {
            double currentX, currentY;
            if (NumberUtil.isNaN(NumberUtil.parseFloat(cpx1Text)) || NumberUtil.isNaN(NumberUtil.parseFloat(cpy1Text)) || NumberUtil.isNaN(NumberUtil.parseFloat(cpx2Text)) || NumberUtil.isNaN(NumberUtil.parseFloat(cpy2Text)) || NumberUtil.isNaN(NumberUtil.parseFloat(xText)) || NumberUtil.isNaN(NumberUtil.parseFloat(yText)))
                throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), Array.Empty<object>());

            double cpx1 = NumberUtil.parseFloat(cpx1Text);
            double cpy1 = NumberUtil.parseFloat(cpy1Text);
            double cpx2 = NumberUtil.parseFloat(cpx2Text);
            double cpy2 = NumberUtil.parseFloat(cpy2Text);
            double x = NumberUtil.parseFloat(xText);
            double y = NumberUtil.parseFloat(yText);

            bool relative = EmbeddedArrays.GetInt(0) != 0;

            if (command == ResourceStrings.LookupString("", 57867))
            {
                relative = true;
                currentX = PathCommandUtil._getPathCommandsCurrentX(pathCommands);
                currentY = PathCommandUtil._getPathCommandsCurrentY(pathCommands);
            }
            else
            {
                currentX = 0;
                currentY = 0;
            }

            return _buildCurveToPathCommand(cpx1, cpy1, cpx2, cpy2,
                x, y, relative, currentX,
                currentY);
        }

        private ICubicCurvePathCommand ParseSmoothCurveToCommand(string command, string cpx2Text, string cpy2Text, string xText, string yText, System.Collections.Generic.List<IPathCommand> pathCommands)
        {
            double currentX, currentY;
            if (NumberUtil.isNaN(NumberUtil.parseFloat(cpx2Text)) || NumberUtil.isNaN(NumberUtil.parseFloat(cpy2Text)) || NumberUtil.isNaN(NumberUtil.parseFloat(xText)) || NumberUtil.isNaN(NumberUtil.parseFloat(yText)))
                throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), Array.Empty<object>());

            double cpx2 = NumberUtil.parseFloat(cpx2Text);
            double cpy2 = NumberUtil.parseFloat(cpy2Text);
            double x = NumberUtil.parseFloat(xText);
            double y = NumberUtil.parseFloat(yText);

            IPathCommand previousCommand = ArrayExtensions.Get<IPathCommand>(pathCommands, pathCommands.Count - EmbeddedArrays.GetInt(1));

            currentX = PathCommandUtil._getPathCommandsCurrentX(pathCommands);
            currentY = PathCommandUtil._getPathCommandsCurrentY(pathCommands);

            bool relative = command == ResourceStrings.LookupString("", 59118);

            return _buildSmoothCurveToPathCommand(cpx2, cpy2, x, y,
                previousCommand, currentX, currentY, relative);
        }

        private IQuadraticCurvePathCommand ParseQuadraticCurveToCommand(string command, string cpxText, string cpyText, string xText, string yText, System.Collections.Generic.List<IPathCommand> pathCommands)
        {
            double currentX, currentY;
            if (NumberUtil.isNaN(NumberUtil.parseFloat(cpxText)) || NumberUtil.isNaN(NumberUtil.parseFloat(cpyText)) || NumberUtil.isNaN(NumberUtil.parseFloat(xText)) || NumberUtil.isNaN(NumberUtil.parseFloat(yText)))
                throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), Array.Empty<object>());

            double cpx = NumberUtil.parseFloat(cpxText);
            double cpy = NumberUtil.parseFloat(cpyText);
            double x = NumberUtil.parseFloat(xText);
            double y = NumberUtil.parseFloat(yText);

            bool relative = EmbeddedArrays.GetInt(0) != 0;

            if (command == ResourceStrings.LookupString("", 63267))
            {
                relative = true;
                currentX = PathCommandUtil._getPathCommandsCurrentX(pathCommands);
                currentY = PathCommandUtil._getPathCommandsCurrentY(pathCommands);
            }
            else
            {
                currentX = 0;
                currentY = 0;
            }

            return _buildQuadraticCurveToPathCommand(cpx, cpy, x, y,
                relative, currentX, currentY);
        }

        private IQuadraticCurvePathCommand ParseSmoothQuadraticCurveToCommand(string command, string xText, string yText, System.Collections.Generic.List<IPathCommand> pathCommands)
        {
            double currentX, currentY;
            if (NumberUtil.isNaN(NumberUtil.parseFloat(xText)) || NumberUtil.isNaN(NumberUtil.parseFloat(yText)))
                throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), Array.Empty<object>());

            double x = NumberUtil.parseFloat(xText);
            double y = NumberUtil.parseFloat(yText);
            IPathCommand previousCommand = ArrayExtensions.Get<IPathCommand>(pathCommands, pathCommands.Count - EmbeddedArrays.GetInt(1));

            currentX = PathCommandUtil._getPathCommandsCurrentX(pathCommands);
            currentY = PathCommandUtil._getPathCommandsCurrentY(pathCommands);

            bool relative = command == ResourceStrings.LookupString("", 61145);

            return _buildSmoothQuadraticCurveToPathCommand(x, y, previousCommand, currentX,
                currentY, relative);
        }

        private ISvgArcPathCommand ParseSvgArcToCommand(string command, string rxText, string ryText, string rotationText,
            string largeArcFlagText, string sweepFlagText, string xText, string yText, System.Collections.Generic.List<IPathCommand> pathCommands)
        {
            double currentX, currentY;
            if (NumberUtil.isNaN(NumberUtil.parseFloat(rxText)) || NumberUtil.isNaN(NumberUtil.parseFloat(ryText)) || NumberUtil.isNaN(NumberUtil.parseFloat(rotationText)) ||
                NumberUtil.isNaN(NumberUtil.parseFloat(largeArcFlagText)) || NumberUtil.isNaN(NumberUtil.parseFloat(sweepFlagText)) || NumberUtil.isNaN(NumberUtil.parseFloat(xText)) ||
                NumberUtil.isNaN(NumberUtil.parseFloat(yText)))
                throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), Array.Empty<object>());

            double rx = NumberUtil.parseFloat(rxText);
            double ry = NumberUtil.parseFloat(ryText);
            double rotation = NumberUtil.parseFloat(rotationText);
            double largeArcFlag = NumberUtil.parseFloat(largeArcFlagText);
            double sweepFlag = NumberUtil.parseFloat(sweepFlagText);
            double x = NumberUtil.parseFloat(xText);
            double y = NumberUtil.parseFloat(yText);

            bool relative = EmbeddedArrays.GetInt(0) != 0;

            if (command == ResourceStrings.LookupString("", 62210))
            {
                relative = true;
                currentX = PathCommandUtil._getPathCommandsCurrentX(pathCommands);
                currentY = PathCommandUtil._getPathCommandsCurrentY(pathCommands);
            }
            else
            {
                currentX = 0;
                currentY = 0;
            }

            return _buildSvgArcToPathCommand(rx, ry, rotation, (int)largeArcFlag,
                (int)sweepFlag, x, y, relative, currentX,
                currentY);
        }

        public System.Collections.Generic.List<IPathCommand> _buildPathCommands(string pathData)
        {
            if (pathData == null || pathData == "")
                return null;
            var segments = StringUtil.match(pathData, new JsRegExp(ResourceStrings.LookupString("", 57513), ResourceStrings.LookupString("", 59786)));
            if (segments == null)
                return null;

            var commands = new System.Collections.Generic.List<IPathCommand>();

            using (var enumerator = segments.GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    var segment = StringUtil.Trim(enumerator.Current);
                    var parts = StringUtil.match(segment, new JsRegExp(ResourceStrings.LookupString("", 58546), ResourceStrings.LookupString("", 59786)));

                    if (parts == null || parts.Count <= EmbeddedArrays.GetInt(0))
                        return null;
                    if (ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0)) + ArrayExtensions.Join<string>(ArrayExtensions.slice<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(1)), "") != StringUtil.replace(segment, new JsRegExp(ResourceStrings.LookupString("", 57425), ResourceStrings.LookupString("", 59052)), ""))
                        return null;

                    if (StringUtil.toLowerCase(ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0))) == ResourceStrings.LookupString("", 60289))
                    {
                        ArrayExtensions.shift<string>(parts);
                        if (parts.Count > EmbeddedArrays.GetInt(0))
                            return null;
                        var closeCommand = _buildClosePathCommand();
                        ArrayExtensions.Append<IPathCommand>(commands, new IPathCommand[] { closeCommand });
                    }
                    else
                    {
                        if (StringUtil.toLowerCase(ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0))) == ResourceStrings.LookupString("", 62470))
                        {
                            var moveCommand = ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0));
                            ArrayExtensions.shift<string>(parts);

                            if (parts.Count == 0 || parts.Count % EmbeddedArrays.GetInt(2) != 0)
                                return null;
                            if (parts.Count >= EmbeddedArrays.GetInt(2))
                            {
                                var moveTo = ParseMoveToCommand(moveCommand, ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(1)), commands);
                                ArrayExtensions.Append<IPathCommand>(commands, new IPathCommand[] { moveTo });
                                ArrayExtensions.splice<string>(parts, EmbeddedArrays.GetInt(0), EmbeddedArrays.GetInt(2), Array.Empty<string>());

                                if (parts.Count <= EmbeddedArrays.GetInt(0))
                                    continue;
                                if (moveCommand == ResourceStrings.LookupString("", 62470))
                                    ArrayExtensions.unshift<string>(parts, new string[] { ResourceStrings.LookupString("", 60284) });
                                else
                                    ArrayExtensions.unshift<string>(parts, new string[] { ResourceStrings.LookupString("", 62053) });
                            }
                        }
                        if (parts.Count > EmbeddedArrays.GetInt(0) && StringUtil.toLowerCase(ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0))) == ResourceStrings.LookupString("", 60284))
                        {
                            var lineCommand = ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0));
                            ArrayExtensions.shift<string>(parts);

                            if (parts.Count == 0 || parts.Count % EmbeddedArrays.GetInt(2) != 0)
                                return null;
                            while (parts.Count >= EmbeddedArrays.GetInt(2))
                            {
                                var lineTo = ParseLineToCommand(lineCommand, ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(1)), commands);
                                ArrayExtensions.Append<IPathCommand>(commands, new IPathCommand[] { lineTo });
                                ArrayExtensions.splice<string>(parts, EmbeddedArrays.GetInt(0), EmbeddedArrays.GetInt(2), Array.Empty<string>());
                            }
                            continue;
                        }
                        if (parts.Count > EmbeddedArrays.GetInt(0) && StringUtil.toLowerCase(ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0))) == ResourceStrings.LookupString("", 61794))
                        {
                            var horizontalCommand = ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0));
                            ArrayExtensions.shift<string>(parts);

                            if (parts.Count == 0)
                                return null;
                            while (parts.Count >= EmbeddedArrays.GetInt(1))
                            {
                                var horizontalLineTo = ParseHorizontalLineToCommand(horizontalCommand, ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0)), commands);
                                ArrayExtensions.Append<IPathCommand>(commands, new IPathCommand[] { horizontalLineTo });
                                ArrayExtensions.splice<string>(parts, EmbeddedArrays.GetInt(0), EmbeddedArrays.GetInt(1), Array.Empty<string>());
                            }
                            continue;
                        }
                        if (parts.Count > EmbeddedArrays.GetInt(0) && StringUtil.toLowerCase(ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0))) == ResourceStrings.LookupString("", 59042))
                        {
                            var verticalCommand = ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0));
                            ArrayExtensions.shift<string>(parts);

                            if (parts.Count == 0)
                                return null;
                            while (parts.Count >= EmbeddedArrays.GetInt(1))
                            {
                                var verticalLineTo = ParseVerticalLineToCommand(verticalCommand, ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0)), commands);
                                ArrayExtensions.Append<IPathCommand>(commands, new IPathCommand[] { verticalLineTo });
                                ArrayExtensions.splice<string>(parts, EmbeddedArrays.GetInt(0), EmbeddedArrays.GetInt(1), Array.Empty<string>());
                            }
                            continue;
                        }
                        if (parts.Count > EmbeddedArrays.GetInt(0) && StringUtil.toLowerCase(ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0))) == ResourceStrings.LookupString("", 57997))
                        {
                            var curveCommand = ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0));
                            ArrayExtensions.shift<string>(parts);

                            if (parts.Count == 0 || parts.Count % EmbeddedArrays.GetInt(17) != 0)
                                return null;
                            while (parts.Count >= EmbeddedArrays.GetInt(17))
                            {
                                var curveTo = ParseCurveToCommand(curveCommand, ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(1)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(2)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(14)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(19)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(24)), commands);
                                ArrayExtensions.Append<IPathCommand>(commands, new IPathCommand[] { curveTo });
                                ArrayExtensions.splice<string>(parts, EmbeddedArrays.GetInt(0), EmbeddedArrays.GetInt(17), Array.Empty<string>());
                            }
                            continue;
                        }
                        if (parts.Count > EmbeddedArrays.GetInt(0) && StringUtil.toLowerCase(ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0))) == ResourceStrings.LookupString("", 61544))
                        {
                            var smoothCurveCommand = ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0));
                            ArrayExtensions.shift<string>(parts);

                            if (parts.Count == 0 || parts.Count % EmbeddedArrays.GetInt(19) != 0)
                                return null;
                            while (parts.Count >= EmbeddedArrays.GetInt(19))
                            {
                                var smoothCurveTo = ParseSmoothCurveToCommand(smoothCurveCommand, ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(1)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(2)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(14)), commands);
                                ArrayExtensions.Append<IPathCommand>(commands, new IPathCommand[] { smoothCurveTo });
                                ArrayExtensions.splice<string>(parts, EmbeddedArrays.GetInt(0), EmbeddedArrays.GetInt(19), Array.Empty<string>());
                            }
                            continue;
                        }
                        if (parts.Count > EmbeddedArrays.GetInt(0) && StringUtil.toLowerCase(ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0))) == ResourceStrings.LookupString("", 62577))
                        {
                            var quadraticCommand = ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0));
                            ArrayExtensions.shift<string>(parts);

                            if (parts.Count == 0 || parts.Count % EmbeddedArrays.GetInt(19) != 0)
                                return null;
                            while (parts.Count >= EmbeddedArrays.GetInt(19))
                            {
                                var quadraticCurveTo = ParseQuadraticCurveToCommand(quadraticCommand, ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(1)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(2)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(14)), commands);
                                ArrayExtensions.Append<IPathCommand>(commands, new IPathCommand[] { quadraticCurveTo });
                                ArrayExtensions.splice<string>(parts, EmbeddedArrays.GetInt(0), EmbeddedArrays.GetInt(19), Array.Empty<string>());
                            }
                            continue;
                        }
                        if (parts.Count > EmbeddedArrays.GetInt(0) && StringUtil.toLowerCase(ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0))) == ResourceStrings.LookupString("", 60711))
                        {
                            var smoothQuadraticCommand = ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0));
                            ArrayExtensions.shift<string>(parts);

                            if (parts.Count == 0 || parts.Count % EmbeddedArrays.GetInt(2) != 0)
                                return null;
                            while (parts.Count >= EmbeddedArrays.GetInt(2))
                            {
                                var smoothQuadraticCurveTo = ParseSmoothQuadraticCurveToCommand(smoothQuadraticCommand, ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(1)), commands);
                                ArrayExtensions.Append<IPathCommand>(commands, new IPathCommand[] { smoothQuadraticCurveTo });
                                ArrayExtensions.splice<string>(parts, EmbeddedArrays.GetInt(0), EmbeddedArrays.GetInt(2), Array.Empty<string>());
                            }
                            continue;
                        }
                        if (parts.Count > EmbeddedArrays.GetInt(0) && StringUtil.toLowerCase(ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0))) == ResourceStrings.LookupString("", 63738))
                        {
                            var arcCommand = ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0));
                            ArrayExtensions.shift<string>(parts);

                            if (parts.Count == 0 || parts.Count % EmbeddedArrays.GetInt(18) != 0)
                                return null;
                            while (parts.Count >= EmbeddedArrays.GetInt(18))
                            {
                                var arcTo = ParseSvgArcToCommand(arcCommand, ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(0)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(1)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(2)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(14)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(19)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(24)), ArrayExtensions.Get<string>((System.Collections.Generic.List<string>)parts, EmbeddedArrays.GetInt(17)), commands);
                                ArrayExtensions.Append<IPathCommand>(commands, new IPathCommand[] { arcTo });
                                ArrayExtensions.splice<string>(parts, EmbeddedArrays.GetInt(0), EmbeddedArrays.GetInt(18), Array.Empty<string>());
                            }
                        }
                    }
                }
            }

            return commands;
        }


        /**
    * Builds a move-to path command.
    * @param x The absolute X coordinate for the end point of this path command.
    * @param y The absolute Y coordinate for the end point of this path command.
    * @param relative Value indicating if the path command is relative.
    * @param [currentX] The absolute X coordinate for the current point in the path.
    * @param [currentY] The absolute Y coordinate for the current point in the path.
    */
        public IMoveToPathCommand _buildMoveToPathCommand(
    double x, double
            y, bool relative = false, double currentX = 0d, double currentY = 0d)
        {
            if (relative && !NumberUtil.isNaN(currentX) && !NumberUtil.isNaN(currentY))
            {
                x = x + currentX;
                y = y + currentY;
            }

            return new MoveToCommand(x, y);
        }

        /**
         * Builds a line-to path command.
         * @param x The absolute X coordinate for the end point of this path command.
         * @param y The absolute Y coordinate for the end point of this path command.
         * @param relative Value indicating if the path command is relative.
         * @param [currentX] The absolute X coordinate for the current point in the path.
         * @param [currentY] The absolute Y coordinate for the current point in the path.
         */
        public ILinePathCommand _buildLineToPathCommand(
    double x, double
            y, bool relative = false, double currentX = 0d, double currentY = 0d)
        {
            if (relative && !NumberUtil.isNaN(currentX) && !NumberUtil.isNaN(currentY))
            {
                x = x + currentX;
                y = y + currentY;
            }


            return new LineToCommand(x, y);
        }

        /**
         * Builds a horizontal-line-to path command.
         * @param x The absolute or relative X coordinate for the end point of this path command, depending on `relative`.
         * @param y The current Y coordinate of the path.
         * @param relative Value indicating if the path command is relative.
         * @param [currentX] The absolute X coordinate for the current point in the path.
         */
        public ILinePathCommand _buildHorizontalLineToPathCommand(
    double x, double
            y, bool relative = false, double currentX = 0d)
        {
            var currentLineY = y;
            if (relative && !NumberUtil.isNaN(currentX))
                x = x + currentX;

            return new LineToCommand(x, currentLineY);
        }

        /**
         * Builds a vertical-line-to path command.
         * @param y The absolute or relative Y coordinate for the end point of this path command, depending on `relative`.
         * @param x The current X coordinate of the path.
         * @param relative Value indicating if the path command is relative.
         * @param [currentY] The absolute Y coordinate for the current point in the path.
         */
        public ILinePathCommand _buildVerticalLineToPathCommand(
    double y, double
            x, bool relative = false, double currentY = 0d)
        {
            var currentLineX = x;
            if (relative && !NumberUtil.isNaN(currentY))
                y = y + currentY;

            return new LineToCommand(currentLineX, y);
        }

        /**
         * Builds a cubic curve-to path command.
         * @param cpx1 The absolute X coordinate for the first control point.
         * @param cpy1 The absolute Y coordinate for the first control point.
         * @param cpx2 The absolute X coordinate for the second control point.
         * @param cpy2 The absolute Y coordinate for the second control point.
         * @param x The absolute X coordinate for the end point of this path command.
         * @param y The absolute Y coordinate for the end point of this path command.
         * @param relative Value indicating if the path command is relative.
         * @param [currentX] The absolute X coordinate for the current point in the path.
         * @param [currentY] The absolute Y coordinate for the current point in the path.
         */
        public ICubicCurvePathCommand _buildCurveToPathCommand(
    double cpx1,
    double
    cpy1,
    double
    cpx2,
    double
    cpy2,
    double x, double
            y, bool relative = false, double currentX = 0d, double currentY = 0d)
        {
            if (relative && !NumberUtil.isNaN(currentX) && !NumberUtil.isNaN(currentY))
            {
                cpx1 = cpx1 + currentX;
                cpy1 = cpy1 + currentY;
                cpx2 = cpx2 + currentX;
                cpy2 = cpy2 + currentY;
                x = x + currentX;
                y = y + currentY;
            }

            return new CubicCurveCommand(cpx1, cpy1, cpx2, cpy2, x, y);
        }

        /**
         * Builds a smooth cubic curve-to path command.
         * @param cpx2 The absolute X coordinate for the second control point.
         * @param cpy2 The absolute Y coordinate for the second control point.
         * @param x The absolute X coordinate for the end point of this path command.
         * @param y The absolute Y coordinate for the end point of this path command.
         * @param prevCommand Previous path command.
         * @param currentX The absolute X coordinate for the current point in the path.
         * @param currentY The absolute Y coordinate for the current point in the path.
         * @param relative Value indicating if the path command is relative.
         */
        public ICubicCurvePathCommand _buildSmoothCurveToPathCommand(
    double cpx2,
    double
    cpy2,
    double x, double
            y, IPathCommand prevCommand, double currentX, double currentY, bool relative = false)
        {
            double prevCpx2 = EmbeddedArrays.GetDouble(0);
            double prevCpy2 = EmbeddedArrays.GetDouble(0);

            if ((object)prevCommand is ICubicCurvePathCommand)
            {
                var previousCurve = (object)prevCommand as ICubicCurvePathCommand;
                prevCpx2 = EmbeddedArrays.GetDouble(24) * previousCurve.x - previousCurve.cpx2;
                prevCpy2 = EmbeddedArrays.GetDouble(24) * previousCurve.y - previousCurve.cpy2;
            }
            else
            {
                prevCpx2 = currentX;
                prevCpy2 = currentY;
            }


            if (relative && !NumberUtil.isNaN(currentX) && !NumberUtil.isNaN(currentY))
            {
                cpx2 = cpx2 + currentX;
                cpy2 = cpy2 + currentY;
                x = x + currentX;
                y = y + currentY;
            }


            return new CubicCurveCommand(prevCpx2, prevCpy2, cpx2, cpy2, x, y);
        }

        /**
         * Builds a quadratic curve-to path command.
         * @param cpx The absolute X coordinate for the control point.
         * @param cpy The absolute Y coordinate for the control point.
         * @param x The absolute X coordinate for the end point of this path command.
         * @param y The absolute Y coordinate for the end point of this path command.
         * @param relative Value indicating if the path command is relative.
         * @param [currentX] The absolute X coordinate for the current point in the path.
         * @param [currentY] The absolute Y coordinate for the current point in the path.
         */
        public IQuadraticCurvePathCommand _buildQuadraticCurveToPathCommand(
    double cpx, double
            cpy, double
            x, double
            y, bool relative = false, double currentX = 0d, double currentY = 0d)
        {
            if (relative && !NumberUtil.isNaN(currentX) && !NumberUtil.isNaN(currentY))
            {
                cpx = cpx + currentX;
                cpy = cpy + currentY;
                x = x + currentX;
                y = y + currentY;
            }


            return new QuadraticCurveCommand(cpx, cpy, x, y);
        }

        /**
         * Builds a smooth quadratic curve-to path command.
         * @param x The absolute X coordinate for the end point of this path command.
         * @param y The absolute Y coordinate for the end point of this path command.
         * @param prevCommand Previous path command.
         * @param currentX The absolute X coordinate for the current point in the path.
         * @param currentY The absolute Y coordinate for the current point in the path.
         * @param relative Value indicating if the path command is relative.
         */
        public IQuadraticCurvePathCommand _buildSmoothQuadraticCurveToPathCommand(
    double x, double
            y, IPathCommand prevCommand,
    double currentX, double currentY, bool relative = false)
        {
            double prevCpx = EmbeddedArrays.GetDouble(0);
            double prevCpy = EmbeddedArrays.GetDouble(0);


            if ((object)prevCommand is IQuadraticCurvePathCommand)
            {
                var previousCurve = (object)prevCommand as IQuadraticCurvePathCommand;
                prevCpx = EmbeddedArrays.GetDouble(24) * previousCurve.x - previousCurve.cpx;
                prevCpy = EmbeddedArrays.GetDouble(24) * previousCurve.y - previousCurve.cpy;
            }
            else
            {
                prevCpx = currentX;
                prevCpy = currentY;
            }


            if (relative && !NumberUtil.isNaN(currentX) && !NumberUtil.isNaN(currentY))
            {
                x = x + currentX;
                y = y + currentY;
            }

            return new QuadraticCurveCommand(prevCpx, prevCpy, x, y);
        }

        /**
      * Builds an elliptical arc-to path command.
      * @param rx The x-radius of the elliptical arc.
      * @param ry The y-radius of the elliptical arc.
      * @param xAxisRotation The rotation of the elliptical arc.
      * @param largeArcFlag The large arc flag, indicates whether the arc that is >= 180 degrees should be painted.
      * @param sweepFlag The sweep flag, indicates whether the arc should be swept in a positive angle direction.
      * @param x The absolute X coordinate for the end point of this path command.
      * @param y The absolute Y coordinate for the end point of this path command.
      * @param relative Value indicating if the path command is relative.
      * @param [currentX] The absolute X coordinate for the current point in the path.
      * @param [currentY] The absolute Y coordinate for the current point in the path.
      */
        public ISvgArcPathCommand _buildSvgArcToPathCommand(
            double rx, double
            ry, double
            xAxisRotation, int largeArcFlag, int
            sweepFlag, double x,
            double y, bool relative = false, double currentX = 0d, double currentY = 0d)
        {
            if (relative && !NumberUtil.isNaN(currentX) && !NumberUtil.isNaN(currentY))
            {
                x = x + currentX;
                y = y + currentY;
            }

            return new EllipticalArcCommand(rx, ry, xAxisRotation, largeArcFlag,
                sweepFlag, x, y);
        }

        /**
        * Builds a canvas arc path command.
        * @param x The x-axis (horizontal) coordinate of the arc's center.
        * @param y The y-axis (vertical) coordinate of the arc's center.
        * @param radius The arc's radius.
        * @param startAngle The angle at which the arc starts in radians, measured from the positive x-axis.
        * @param endAngle The angle at which the arc ends in radians, measured from the positive x-axis.
        * @param anticlockwise Value indicating whether the arc is drawn counter-clockwise between the two angles.
        * @param scalingRatio The scaling ratio of the arc.
        * @param commandIndex The index of the command.
        */
        public ICanvasArcPathCommand _buildCanvasArcToPathCommand(double x, double
            y, double radius, double startAngle, double endAngle, double anticlockwise, double scalingRatio, int commandIndex)
        {
            return new ArcCommand(x, y, radius, startAngle,
                endAngle, anticlockwise, scalingRatio, commandIndex);
        }

        /**
         * Builds a close path command.
         */
        public global::ClosePathCommand _buildClosePathCommand()
        {
            return new ClosePathCommand();
        }
    }
}
