using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using System;
 
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// アノテーションのオーバーレイの一般情報保持クラス
	/// </summary>
	///
	internal class SymbolTextAnnotation : ConnectorBounds, ISymbolShape, IPositionedShape, IRotatableShape, ITransform2, IEqualityChecker<ITransform2>, ICloneable<ITransform2>
	{
		/// <summary>
		/// サイズ情報
		/// </summary>
		///
		private ISize symbolSize;
		/// <summary>
		/// 表示文字列情報
		/// </summary>
		///
		private string text;

		/// <summary>
		/// 初期化を行います。
		/// </summary>
		///
		public override void Reset()
		{
			base.Reset();

			symbolSize = null;
			text = null;
		}

		/// <summary>
		/// 値を設定します。
		/// </summary>
		///
		/// <param name="a">値をコピーする元になる値の入ったオブジェクト</param>
		///
		public override void assign(ITransform2 a)
		{
			base.assign(a);

			var b = a as ISymbolShape;

			if (b._getSymbolSize() != null)
			{
				symbolSize = b._getSymbolSize().clone();
			}
			text = b._getText();
		}

		/// <summary>
		/// 2つのインスタンスの間の状態をコピーします。
		/// </summary>
		///
		/// <param name="a">補間元のインスタンス</param>
		/// <param name="b">補間先のインスタンス</param>
		/// <param name="c">0.0から1.0の範囲のpe値</param>
		///
		/// <returns>
		/// なし
		/// </returns>
		///
		public override void Lerp(ITransform2 a, ITransform2 b, double c)
		{
			base.Lerp(a, b, c);

			ISymbolShape d = a as ISymbolShape;
			ISymbolShape e = b as ISymbolShape;
			if (d._getSymbolSize() != null && e._getSymbolSize() != null)
			{
				symbolSize.width = ChartInterpolation.ComputeWeightedSum(d._getSymbolSize().width, e._getSymbolSize().width, c);
				symbolSize.height = ChartInterpolation.ComputeWeightedSum(d._getSymbolSize().height, e._getSymbolSize().height, c);
			}
			text = ChartInterpolation.ReplaceWithFormat(d._getText(), e._getText(), c);
		}

		/// <summary>
		/// 2つのインスタンスの同値性を比較する。
		/// </summary>
		///
		/// <param name="a">比較されるインスタンス</param>
		///
		/// <returns>
		/// 値が等しい場合は true、それ以外の場合は false
		/// </returns>
		///
		public override bool equalsWith(ITransform2 a)
		{
			return (
				a is SymbolTextAnnotation &&
				(
					(symbolSize == null && (a as SymbolTextAnnotation)._getSymbolSize() == null || symbolSize != null && (a as SymbolTextAnnotation)._getSymbolSize() != null && symbolSize.equalsWith((a as SymbolTextAnnotation)._getSymbolSize())) &&
					text == (a as SymbolTextAnnotation)._getText() &&
					base.equalsWith((a as SymbolTextAnnotation))
				)
			);
		}

		/// <summary>
		/// サイズ情報取得
		/// </summary>
		///
		/// <returns>
		/// サイズ情報
		/// </returns>
		///
		public ISize _getSymbolSize()
		{
			return symbolSize;
		}

		/// <summary>
		/// サイズ情報を設定する。
		/// </summary>
		///
		/// <param name="a">幅</param>
		/// <param name="b">高さ</param>
		///
		public void _setSymbolSize(double a, double b)
		{
			symbolSize = GeometryFactory.buildSize(a, b);
		}

		/// <summary>
		/// 文字列情報を取得する。
		/// </summary>
		///
		/// <returns>
		/// 文字列情報
		/// </returns>
		///
		public string _getText()
		{
			return text;
		}

		/// <summary>
		/// 文字列情報を設定する。
		/// </summary>
		///
		/// <param name="a">文字列</param>
		///
		public void _setText(string a)
		{
			text = a;
		}

		/// <summary>
		/// 複製を作ります。
		/// </summary>
		///
		/// <returns>
		/// 複製した結果のオブジェクト
		/// </returns>
		///
		public override ITransform2 clone()
		{
			SymbolTextAnnotation a = new SymbolTextAnnotation();
			a.assign(this);

			return a;
		}
	}
}
