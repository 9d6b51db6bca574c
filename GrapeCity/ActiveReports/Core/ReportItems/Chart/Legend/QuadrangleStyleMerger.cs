/*
 * Merges a source quadrangle style into a target one in place. The target's own style fields go
 * through StyleOptionUtils._mergeStyleOption first, then the four borders are handled one after
 * another in the same way. A border the source leaves null is skipped, so the target keeps its
 * own. A border only the source has is filled in from the cloner, and a border both have is
 * merged.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class QuadrangleStyleMerger
    {
        public static void _mergeQuadrangleStyleOption(QuadrangleStyleOption target, QuadrangleStyleOption source)
        {
            // A null on either side makes the whole call a no-op, so the target is never touched
            // half-way.
            if (target != null && source != null)
            {
                StyleOptionUtils._mergeStyleOption(target, source);
                if (source.leftBorder != null)
                {
                    if (target.leftBorder == null)
                    {
                        // The target receives the cloner's result rather than source.leftBorder
                        // itself; this branch and the merge branch below repeat unchanged for top,
                        // right and bottom.
                        target.leftBorder = StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.leftBorder);
                    }
                    else
                    {
                        StyleOptionUtils._mergeStyleOption(target.leftBorder, source.leftBorder);
                    }
                }

                if (source.topBorder != null)
                {
                    if (target.topBorder == null)
                    {
                        target.topBorder = StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.topBorder);
                    }
                    else
                    {
                        StyleOptionUtils._mergeStyleOption(target.topBorder, source.topBorder);
                    }
                }

                if (source.rightBorder != null)
                {
                    if (target.rightBorder == null)
                    {
                        target.rightBorder = StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.rightBorder);
                    }
                    else
                    {
                        StyleOptionUtils._mergeStyleOption(target.rightBorder, source.rightBorder);
                    }
                }

                if (source.bottomBorder != null)
                {
                    if (target.bottomBorder == null)
                    {
                        target.bottomBorder = StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.bottomBorder);
                    }
                    else
                    {
                        StyleOptionUtils._mergeStyleOption(target.bottomBorder, source.bottomBorder);
                    }
                }
            }
        }
    }
}
