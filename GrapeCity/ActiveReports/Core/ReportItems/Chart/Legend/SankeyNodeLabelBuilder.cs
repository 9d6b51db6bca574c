/*
 * Builds the text of a Sankey node's data label. It uses the label's own template, or a default
 * one when the label has none, and evaluates it with the default template engine against a
 * resolver for the node and the plot's plugins. The result is split into lines, each line is
 * rebuilt from the values of the tokens parsed out of it, and the lines are joined again with a
 * separator taken from resources.
 */
using GrapeCity.DataVisualization.Chart;
using System;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SankeyNodeLabelBuilder : SankeyLabelBuilderBase
    {
        public string _buildNodeLabelText(SankeyNodeView node, DataLabelModel label)
        {
            SankeyPlotView plotView = node._getSankeyPlotView();
            string template = GetTemplate(label);
            // A label with a null template still gets the default template, so a null result here
            // comes from a null label; an empty template is treated the same way and gives no
            // label text.
            if (template == null || template == "")
            {
                return null;
            }
            TemplateSyntaxEngine engine = TemplateSyntaxEngine._defaultSyntaxEngine();
            ITemplateExpression expression = engine.parse(template);
            PointTokenResolver resolver = new PointTokenResolver(node, label, null);
            List<IPlugin> plugins = plotView._getPlotDefinition()._plotConfigOption.plugins;
            PluginRegistry registry = plotView._getPlotDefinition()._pluginCollection;
            string text = engine.evaluate(expression, resolver, plugins, registry);
            List<string> lines = ParseLines(text);
            // ParseLines never returns null, so the null test never fails. A null evaluation
            // result comes back as an empty list, which then meets the count check.
            if (lines != null && lines.Count > EmbeddedArrays.GetInt(0))
            {
                return String.Join(ResourceStrings.LookupString("", 62879), lines);
            }
            return null;
        }

        private string GetTemplate(DataLabelModel label)
        {
            if (label != null)
            {
                if (label.template != null)
                {
                    return label.template;
                }
                return GetDefaultTemplate();
            }
            return null;
        }

        private string GetDefaultTemplate()
        {
            return ResourceStrings.LookupString("", 62258);
        }

        /// <summary>
        /// Each piece from the split is overwritten in place by joining the values of every token
        /// found in it. The list keeps its length and order, and a null input gives an empty list.
        /// </summary>
        private List<string> ParseLines(string text)
        {
            var lines = new List<string>();
            if (text != null)
            {
                lines = StringUtil.split(text, ResourceStrings.LookupString("", 57458));
                for (int index = EmbeddedArrays.GetInt(0); index < lines.Count; index += EmbeddedArrays.GetInt(1))
                {
                    List<IKeyValuePair> tokens = TemplateToken._parse(ArrayExtensions.Get(lines, index));
                    string line = "";
                    foreach (IKeyValuePair token in tokens)
                    {
                        line += token.value;
                    }
                    ArrayExtensions.Set(lines, index, line);
                }
            }
            return lines;
        }
    }
}
