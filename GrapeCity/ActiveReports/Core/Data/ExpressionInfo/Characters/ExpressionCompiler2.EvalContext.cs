/*
 * Context handed to compiled EvalFn delegates: it links to an optional parent context, keeps a
 * result cache keyed by delegate, exposes the App object that name and call lookups use, and
 * offers one shared Global instance.
 */
using System.Collections.Generic;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;

namespace GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters
{
	static partial class ExpressionCompiler2
  {
		internal sealed class EvalContext : IContext
		{
			public EvalContext ParentContext { get; set; }

			public em Data { get { return default(em); } }

			public Dictionary<EvalFn, Variant> Cache = new Dictionary<EvalFn, Variant>();

			IDynamicObject app;
			public IDynamicObject App
			{
				get { return app; }
				private set { app = value; }
			}

			public static readonly EvalContext Global = new EvalContext();
		}
  }
}
