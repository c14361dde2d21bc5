/*
 * Holds the amounts of one coverage term inside a ConfigurationLine, read and written by index,
 * with s_metaData describing each field. The term is keyed by coverageTermCoverageTypeCode and
 * coverageTermTermType, and only the public constructor sets them. ConfigurationLine's change and
 * delete methods identify a component by building an instance from those two keys. It has no
 * children of its own.
 */
using System;
using GalraVio.Adapter.BdeImpl;

namespace GalraVio.Adapter.Bde
{
	public class CoverageTermView : BusinessDataEntity
	{ 
		/// <summary>
		/// The row indices are the numbers passed to the accessors below; rows 4 and 7 are the two
		/// key fields.
		/// </summary>
		private static string[][] s_metaData = new string[][]{ new string[]{"CoverageTermView"}
	    			,new string[]{"coverageTermAmountUnderConsideration", "decimal", "totalDigits:19", "fractionDigits:4"}
					,new string[]{"coverageTermBalanceCoverageAmount", "decimal", "totalDigits:19", "fractionDigits:4"}
					,new string[]{"coverageTermBudgetedAmount", "decimal", "totalDigits:19", "fractionDigits:4"}
					,new string[]{"coverageTermCoverageTypeCode", "string", "maxLength:3"}
					,new string[]{"coverageTermCoverageTypeDescription", "string", "maxLength:30"}
					,new string[]{"coverageTermSpentAmount", "decimal", "totalDigits:19", "fractionDigits:4"}
					,new string[]{"coverageTermTermType", "string", "maxLength:24"}
		 										};	
		
		public static string _ALL_ = "CoverageTermView.*";
		
		public static string COVERAGETERMAMOUNTUNDERCONSIDERATION = "CoverageTermView.coverageTermAmountUnderConsideration";
		public static string COVERAGETERMBALANCECOVERAGEAMOUNT = "CoverageTermView.coverageTermBalanceCoverageAmount";
		public static string COVERAGETERMBUDGETEDAMOUNT = "CoverageTermView.coverageTermBudgetedAmount";
		public static string COVERAGETERMCOVERAGETYPECODE = "CoverageTermView.coverageTermCoverageTypeCode";
		public static string COVERAGETERMCOVERAGETYPEDESCRIPTION = "CoverageTermView.coverageTermCoverageTypeDescription";
		public static string COVERAGETERMSPENTAMOUNT = "CoverageTermView.coverageTermSpentAmount";
		public static string COVERAGETERMTERMTYPE = "CoverageTermView.coverageTermTermType";
		
		/// <summary>
		/// ConfigurationLine.CreateCoverageTermView() uses this to build an instance with no keys
		/// set.
		/// </summary>
		internal CoverageTermView() : base(s_metaData[0][ITEM_NAME])
		{
		}
		
		/// <summary>
		/// Both keys are set here. Their setters are private and they have no Has or Unset, so this
		/// class offers no way to change them later.
		/// </summary>
		public CoverageTermView(string p_coverageTermCoverageTypeCode, string p_coverageTermTermType) : base(s_metaData[0][ITEM_NAME])
		{
			setCoverageTermCoverageTypeCode(p_coverageTermCoverageTypeCode);
			setCoverageTermTermType(p_coverageTermTermType);
		}
		
		/// <summary>
		/// The four amounts at rows 1, 2, 3 and 6 each have the same Get, Set, Has and Unset
		/// methods and are exposed as double.
		/// </summary>
		public double GetCoverageTermAmountUnderConsideration()
		{
			return getDoubleValue(1);
		}

		public void SetCoverageTermAmountUnderConsideration(double value)
		{
			setDoubleValue(1, value);
		}

		public bool HasCoverageTermAmountUnderConsideration()
		{
			return hasValue(1);
		}
		
		public void UnsetCoverageTermAmountUnderConsideration()
		{
			unsetValue(1);
		}
		
		public double GetCoverageTermBalanceCoverageAmount()
		{
			return getDoubleValue(2);
		}

		public void SetCoverageTermBalanceCoverageAmount(double value)
		{
			setDoubleValue(2, value);
		}

		public bool HasCoverageTermBalanceCoverageAmount()
		{
			return hasValue(2);
		}
		
		public void UnsetCoverageTermBalanceCoverageAmount()
		{
			unsetValue(2);
		}
		
		public double GetCoverageTermBudgetedAmount()
		{
			return getDoubleValue(3);
		}

		public void SetCoverageTermBudgetedAmount(double value)
		{
			setDoubleValue(3, value);
		}

		public bool HasCoverageTermBudgetedAmount()
		{
			return hasValue(3);
		}
		
		public void UnsetCoverageTermBudgetedAmount()
		{
			unsetValue(3);
		}
		
		public string GetCoverageTermCoverageTypeCode()
		{
			return getStringValue(4);
		}

		private void setCoverageTermCoverageTypeCode(string value)
		{
			setStringValue(4, value);
		}
		
		/// <summary>
		/// The description at row 5 is an ordinary field and is not part of the key.
		/// </summary>
		public string GetCoverageTermCoverageTypeDescription()
		{
			return getStringValue(5);
		}

		public void SetCoverageTermCoverageTypeDescription(string value)
		{
			setStringValue(5, value);
		}

		public bool HasCoverageTermCoverageTypeDescription()
		{
			return hasValue(5);
		}
		
		public void UnsetCoverageTermCoverageTypeDescription()
		{
			unsetValue(5);
		}
		
		public double GetCoverageTermSpentAmount()
		{
			return getDoubleValue(6);
		}

		public void SetCoverageTermSpentAmount(double value)
		{
			setDoubleValue(6, value);
		}

		public bool HasCoverageTermSpentAmount()
		{
			return hasValue(6);
		}
		
		public void UnsetCoverageTermSpentAmount()
		{
			unsetValue(6);
		}
		
		public string GetCoverageTermTermType()
		{
			return getStringValue(7);
		}

		private void setCoverageTermTermType(string value)
		{
			setStringValue(7, value);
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
		/// Returns null for any index outside the table: (4, 2) gives maxLength:3, while (8, 0)
		/// gives null because the last row is 7.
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
		/// ConfigurationLine._getPrimaryKeys passes ConfigurationLine. as the parent, which yields
		/// ConfigurationLine.CoverageTermView.coverageTermCoverageTypeCode;ConfigurationLine.CoverageTermView.coverageTermTermType;.
		/// </summary>
		internal static string _getPrimaryKeys(string sParentName) {
			String sKeys = "";
			sKeys = sKeys + sParentName + COVERAGETERMCOVERAGETYPECODE + ";";
			sKeys = sKeys + sParentName + COVERAGETERMTERMTYPE + ";";
			return sKeys;
		}
		
		
		
	}
}
