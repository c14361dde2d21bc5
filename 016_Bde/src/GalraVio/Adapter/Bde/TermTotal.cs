/*
 * Holds the totals for one term type inside a ConfigurationLine: four amounts and the termType
 * key, each read and written by index against s_metaData. Only the public constructor sets
 * termType, since its setter is private. ConfigurationLine therefore identifies a total by
 * building a TermTotal from that key. It has no children.
 */
using System;
using GalraVio.Adapter.BdeImpl;

namespace GalraVio.Adapter.Bde
{
	public class TermTotal : BusinessDataEntity
	{ 
		/// <summary>
		/// Rows 1 to 4 are the amounts, described as decimal but exposed below as double; row 5 is
		/// the key termType.
		/// </summary>
		private static string[][] s_metaData = new string[][]{ new string[]{"TermTotal"}
	    			,new string[]{"termTotalAmountUnderConsideration", "decimal", "totalDigits:19", "fractionDigits:4"}
					,new string[]{"termTotalBalanceCoverageAmount", "decimal", "totalDigits:19", "fractionDigits:4"}
					,new string[]{"termTotalBudgetedAmount", "decimal", "totalDigits:19", "fractionDigits:4"}
					,new string[]{"termTotalSpentAmount", "decimal", "totalDigits:19", "fractionDigits:4"}
					,new string[]{"termType", "string", "maxLength:24"}
		 										};	
		
		public static string _ALL_ = "TermTotal.*";
		
		public static string TERMTOTALAMOUNTUNDERCONSIDERATION = "TermTotal.termTotalAmountUnderConsideration";
		public static string TERMTOTALBALANCECOVERAGEAMOUNT = "TermTotal.termTotalBalanceCoverageAmount";
		public static string TERMTOTALBUDGETEDAMOUNT = "TermTotal.termTotalBudgetedAmount";
		public static string TERMTOTALSPENTAMOUNT = "TermTotal.termTotalSpentAmount";
		public static string TERMTYPE = "TermTotal.termType";
		
		/// <summary>
		/// Leaves termType unset; ConfigurationLine.CreateTermTotal() uses it.
		/// </summary>
		internal TermTotal() : base(s_metaData[0][ITEM_NAME])
		{
		}
		
		public TermTotal(string p_termType) : base(s_metaData[0][ITEM_NAME])
		{
			setTermType(p_termType);
		}
		
		public double GetTermTotalAmountUnderConsideration()
		{
			return getDoubleValue(1);
		}

		public void SetTermTotalAmountUnderConsideration(double value)
		{
			setDoubleValue(1, value);
		}

		public bool HasTermTotalAmountUnderConsideration()
		{
			return hasValue(1);
		}
		
		public void UnsetTermTotalAmountUnderConsideration()
		{
			unsetValue(1);
		}
		
		public double GetTermTotalBalanceCoverageAmount()
		{
			return getDoubleValue(2);
		}

		public void SetTermTotalBalanceCoverageAmount(double value)
		{
			setDoubleValue(2, value);
		}

		public bool HasTermTotalBalanceCoverageAmount()
		{
			return hasValue(2);
		}
		
		public void UnsetTermTotalBalanceCoverageAmount()
		{
			unsetValue(2);
		}
		
		public double GetTermTotalBudgetedAmount()
		{
			return getDoubleValue(3);
		}

		public void SetTermTotalBudgetedAmount(double value)
		{
			setDoubleValue(3, value);
		}

		public bool HasTermTotalBudgetedAmount()
		{
			return hasValue(3);
		}
		
		public void UnsetTermTotalBudgetedAmount()
		{
			unsetValue(3);
		}
		
		public double GetTermTotalSpentAmount()
		{
			return getDoubleValue(4);
		}

		public void SetTermTotalSpentAmount(double value)
		{
			setDoubleValue(4, value);
		}

		public bool HasTermTotalSpentAmount()
		{
			return hasValue(4);
		}
		
		public void UnsetTermTotalSpentAmount()
		{
			unsetValue(4);
		}
		
		/// <summary>
		/// Unlike the amounts, termType has no Has or Unset.
		/// </summary>
		public string GetTermType()
		{
			return getStringValue(5);
		}

		private void setTermType(string value)
		{
			setStringValue(5, value);
		}
		
		/// <summary>
		/// No row is marked Comp, so every index returns null.
		/// </summary>
		protected override BdeIterator _createComponentIterator(int index) 
		{
			switch (index) {				   								
			default : return null;
			};
		}  
		
		/// <summary>
		/// (5, 2) gives maxLength:24, while (6, 0) gives null because the table ends at row 5.
		/// </summary>
		protected override string getMetaData(int ItemIndex, int ProperyIndex) {
			try {
				return s_metaData[ItemIndex][ProperyIndex];
			} 
			catch (Exception) {
				return null;
			}
		}
		
		/// <summary>
		/// Called from ConfigurationLine with ConfigurationLine. as the parent, which gives
		/// ConfigurationLine.TermTotal.termType;.
		/// </summary>
		internal static string _getPrimaryKeys(string sParentName) {
			String sKeys = "";
			sKeys = sKeys + sParentName + TERMTYPE + ";";
			return sKeys;
		}
		
		
		
	}
}
