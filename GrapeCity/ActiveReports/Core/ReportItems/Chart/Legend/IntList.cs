/*
 * Growable int list that RunLengthEncode fills: it starts with 16 slots and doubles when full, Add
 * returns the new item's index, and ToArray copies only the Count items in use.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	
	internal class IntList
	{
		private int[] items;
		private int size;
		public int Count
		{
			get
			{
				return this.size;
			}
		}
		public int this[int index]
		{
			get
			{
				return this.items[index];
			}
		}
		public IntList()
		{
			this.items = new int[16];
		}
		
		public int Add(int value)
		{
			bool flag = this.size == this.items.Length;
			if (flag)
			{
				int[] array = new int[this.size * 2];
				Array.Copy(this.items, 0, array, 0, this.size);
				this.items = array;
			}
			this.items[this.size] = value;
			int i = this.size;
			this.size = i + 1;
			return i;
		}
		
		public int[] ToArray()
		{
			int[] array = new int[this.size];
			Array.Copy(this.items, 0, array, 0, this.size);
			return array;
		}
	}
}
