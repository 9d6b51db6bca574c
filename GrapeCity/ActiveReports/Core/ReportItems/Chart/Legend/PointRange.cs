using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using System;
 
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// 開始位置・終了位置情報保持クラス
	/// </summary>
	///
	internal class PointRange : ILine, ITransform2, IEqualityChecker<ITransform2>, ICloneable<ITransform2>
	{
		/// <summary>
		/// 開始位置
		/// </summary>
		protected IPoint2 StartPoint;
		/// <summary>
		/// 終了位置
		/// </summary>
		protected IPoint2 EndPoint;

		/// <summary>
		/// 初期化を行います。
		/// </summary>
		///
		public PointRange()
		{
			StartPoint = null;
			EndPoint = null;
		}

		/// <summary>
		/// 初期化処理をします。
		/// </summary>
		///
		public void Reset()
		{
			StartPoint = null;
			EndPoint = null;
		}

		/// <summary>
		/// 値を設定します。
		/// </summary>
		///
		/// <param name="a">
		/// 値をコピーする元になる値の入ったオブジェクト
		/// </param>
		///
		public void assign(ITransform2 a)
		{
			ILine b = a as ILine;
			if(b._getStart() != null)
				StartPoint = b._getStart().clone();
			if(b._getEnd() != null)
				EndPoint = b._getEnd().clone();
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
		public void Lerp(ITransform2 a, ITransform2 b, double c)
		{
			ILine d = a as ILine;
			ILine e = b as ILine;

			StartPoint = LerpPoint(d._getStart(), e._getStart(), c);
			EndPoint = LerpPoint(d._getEnd(), e._getEnd(), c);
		}

		private IPoint2 LerpPoint(IPoint2 a, IPoint2 b, double c)
		{
			return GeometryFactory.buildPoint(
				ChartInterpolation.ComputeWeightedSum(a.x, b.x, c),
				ChartInterpolation.ComputeWeightedSum(a.y, b.y, c));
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
		public bool equalsWith(ITransform2 a)
		{
			return
				a is PointRange &&
				(
					(StartPoint == null && (a as PointRange)._getStart() == null || StartPoint != null && (a as PointRange)._getStart() != null && StartPoint.equalsWith((a as PointRange)._getStart())) &&
					(EndPoint == null && (a as PointRange)._getEnd() == null || EndPoint != null && (a as PointRange)._getEnd() != null && EndPoint.equalsWith((a as PointRange)._getEnd()))
				);
		}

		/// <summary>
		/// 開始位置を取得します。
		/// </summary>
		///
		/// <returns>
		/// 開始位置
		/// </returns>
		///
		public IPoint2 _getStart()
		{
			return StartPoint;
		}

		/// <summary>
		/// 終了位置を取得します。
		/// </summary>
		///
		/// <returns>
		/// 終了位置
		/// </returns>
		///
		public IPoint2 _getEnd()
		{
			return EndPoint;
		}

		/// <summary>
		/// 開始位置、終了位置を更新します。
		/// </summary>
		///
		/// <param name="a">開始位置</param>
		/// <param name="b">終了位置</param>
		///
		public void _updateLocation(IPoint2 a, IPoint2 b)
		{
			StartPoint = a;
			EndPoint = b;
		}

		/// <summary>
		/// 複製を作ります。
		/// </summary>
		///
		/// <returns>
		/// 複製した結果のオブジェクト
		/// </returns>
		///
		public ITransform2 clone()
		{
			PointRange a = new PointRange();
			a.assign(this);

			return a;
		}
	}
}
