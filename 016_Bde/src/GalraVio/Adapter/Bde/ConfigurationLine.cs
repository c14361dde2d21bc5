/*
 * Keeps the values of one configuration line, reading and writing them by index through
 * BusinessDataEntity helpers, with s_metaData giving each field's name, type and limits at the
 * same index. Rows 1 to 13 hold single values. Rows 14 and 15 are the CoverageTermView and
 * TermTotal child collections: each is listed through the iterator that _createComponentIterator
 * builds, and is created, changed or deleted through an instance that holds only its keys.
 * confLineNumber is the key, and _getPrimaryKeys joins it with the children's keys.
 */
using System;
using GalraVio.Adapter.BdeImpl;

namespace GalraVio.Adapter.Bde
{
	public class ConfigurationLine : BusinessDataEntity
	{ 
		/// <summary>
		/// Row 0 holds only the entity name. Every later row starts with a field name and a type,
		/// followed by limits. A row's index is the number the accessors below pass to the base
		/// helpers, so inserting or reordering rows changes which value each method reads unless
		/// those numbers change too. Rows marked Comp are child collections, not single values.
		/// </summary>
		private static string[][] s_metaData = new string[][]{ new string[]{"ConfigurationLine"}
	    			,new string[]{"businessPartnerSerialNumber", "string", "maxLength:30"}
					,new string[]{"confLineAmountUnderConsideration", "decimal", "totalDigits:19", "fractionDigits:4"}
					,new string[]{"confLineBalanceCoverageAmount", "decimal", "totalDigits:19", "fractionDigits:4"}
					,new string[]{"confLineBudgetedAmount", "decimal", "totalDigits:19", "fractionDigits:4"}
					,new string[]{"confLineEffectivePeriodFrom", "date"}
					,new string[]{"confLineEffectivePeriodTo", "date"}
					,new string[]{"confLineNumber", "long", "totalDigits:4"}
					,new string[]{"confLineSpentAmount", "decimal", "totalDigits:19", "fractionDigits:4"}
					,new string[]{"installationClusterCode", "string", "maxLength:8"}
					,new string[]{"installationClusterDescription", "string", "maxLength:50"}
					,new string[]{"installationItem", "string", "maxLength:47"}
					,new string[]{"installationItemDescription", "string", "maxLength:30"}
					,new string[]{"installationSerialNumber", "string", "maxLength:30"}
					,new string[]{"CoverageTermView", "Comp"}
					,new string[]{"TermTotal", "Comp"}
		 										};	
		
		/// <summary>
		/// Each path joins the entity name and a field name with a dot; _ALL_ puts a star in place
		/// of the field.
		/// </summary>
		public static string _ALL_ = "ConfigurationLine.*";
		
		public static string BUSINESSPARTNERSERIALNUMBER = "ConfigurationLine.businessPartnerSerialNumber";
		public static string CONFLINEAMOUNTUNDERCONSIDERATION = "ConfigurationLine.confLineAmountUnderConsideration";
		public static string CONFLINEBALANCECOVERAGEAMOUNT = "ConfigurationLine.confLineBalanceCoverageAmount";
		public static string CONFLINEBUDGETEDAMOUNT = "ConfigurationLine.confLineBudgetedAmount";
		public static string CONFLINEEFFECTIVEPERIODFROM = "ConfigurationLine.confLineEffectivePeriodFrom";
		public static string CONFLINEEFFECTIVEPERIODTO = "ConfigurationLine.confLineEffectivePeriodTo";
		public static string CONFLINENUMBER = "ConfigurationLine.confLineNumber";
		public static string CONFLINESPENTAMOUNT = "ConfigurationLine.confLineSpentAmount";
		public static string INSTALLATIONCLUSTERCODE = "ConfigurationLine.installationClusterCode";
		public static string INSTALLATIONCLUSTERDESCRIPTION = "ConfigurationLine.installationClusterDescription";
		public static string INSTALLATIONITEM = "ConfigurationLine.installationItem";
		public static string INSTALLATIONITEMDESCRIPTION = "ConfigurationLine.installationItemDescription";
		public static string INSTALLATIONSERIALNUMBER = "ConfigurationLine.installationSerialNumber";
		
		/// <summary>
		/// Sets no values; ConfigurationLineIterator._createBde uses it to get an empty entity.
		/// </summary>
		internal ConfigurationLine() : base(s_metaData[0][ITEM_NAME])
		{
		}
		
		/// <summary>
		/// This is the only public way to set confLineNumber, whose setter is private and which has
		/// no Has or Unset, so the key stays fixed once the line is built.
		/// </summary>
		public ConfigurationLine(long p_confLineNumber) : base(s_metaData[0][ITEM_NAME])
		{
			setConfLineNumber(p_confLineNumber);
		}
		
		/// <summary>
		/// Index 14 is the CoverageTermView row, and _createComponentIterator returns a
		/// CoverageTermViewIterator for it.
		/// </summary>
		public CoverageTermViewIterator ListCoverageTermView()
		{
			return (CoverageTermViewIterator) listComponents(14);
		}

		/// <summary>
		/// Passes the new child, with both keys set, to createComponent and returns that same
		/// instance.
		/// </summary>
		public CoverageTermView CreateCoverageTermView(string p_coverageTermCoverageTypeCode, string p_coverageTermTermType)
		{
			CoverageTermView componentToCreate = new CoverageTermView(p_coverageTermCoverageTypeCode, p_coverageTermTermType);
			createComponent(componentToCreate);
			return componentToCreate;
		}

		public CoverageTermView CreateCoverageTermView()
		{
			CoverageTermView componentToCreate = new CoverageTermView();
			createComponent(componentToCreate);
			return componentToCreate;
		}

		/// <summary>
		/// The component to change is named by a new instance that holds only the two keys; none of
		/// its current values are loaded here.
		/// </summary>
		public CoverageTermView ChangeCoverageTermView(string p_coverageTermCoverageTypeCode, string p_coverageTermTermType)
		{
			CoverageTermView componentToChange = new CoverageTermView(p_coverageTermCoverageTypeCode, p_coverageTermTermType);
			changeComponent(componentToChange);
			return componentToChange;
		}

		/// <summary>
		/// Deletes by key with a new key-only instance, whereas the overload below hands an
		/// instance the caller already holds to deleteExistingComponent.
		/// </summary>
		public void DeleteCoverageTermView(string p_coverageTermCoverageTypeCode, string p_coverageTermTermType)
		{
			CoverageTermView componentToDelete = new CoverageTermView(p_coverageTermCoverageTypeCode, p_coverageTermTermType);
			deleteComponent(componentToDelete);
		}

		public void DeleteCoverageTermView(CoverageTermView componentToDelete)
		{
			deleteExistingComponent(componentToDelete);
		}
		
		/// <summary>
		/// Works like ListCoverageTermView, but uses index 15, the TermTotal row.
		/// </summary>
		public TermTotalIterator ListTermTotal()
		{
			return (TermTotalIterator) listComponents(15);
		}

		public TermTotal CreateTermTotal(string p_termType)
		{
			TermTotal componentToCreate = new TermTotal(p_termType);
			createComponent(componentToCreate);
			return componentToCreate;
		}

		public TermTotal CreateTermTotal()
		{
			TermTotal componentToCreate = new TermTotal();
			createComponent(componentToCreate);
			return componentToCreate;
		}

		/// <summary>
		/// As with CoverageTermView, changing or deleting by key builds a new TermTotal that holds
		/// only termType.
		/// </summary>
		public TermTotal ChangeTermTotal(string p_termType)
		{
			TermTotal componentToChange = new TermTotal(p_termType);
			changeComponent(componentToChange);
			return componentToChange;
		}

		public void DeleteTermTotal(string p_termType)
		{
			TermTotal componentToDelete = new TermTotal(p_termType);
			deleteComponent(componentToDelete);
		}

		public void DeleteTermTotal(TermTotal componentToDelete)
		{
			deleteExistingComponent(componentToDelete);
		}
		
		public string GetBusinessPartnerSerialNumber()
		{
			return getStringValue(1);
		}

		public void SetBusinessPartnerSerialNumber(string value)
		{
			setStringValue(1, value);
		}

		public bool HasBusinessPartnerSerialNumber()
		{
			return hasValue(1);
		}
		
		public void UnsetBusinessPartnerSerialNumber()
		{
			unsetValue(1);
		}
		
		/// <summary>
		/// s_metaData describes the amount fields as decimal with 19 total and 4 fraction digits;
		/// they are read and written here as double.
		/// </summary>
		public double GetConfLineAmountUnderConsideration()
		{
			return getDoubleValue(2);
		}

		public void SetConfLineAmountUnderConsideration(double value)
		{
			setDoubleValue(2, value);
		}

		public bool HasConfLineAmountUnderConsideration()
		{
			return hasValue(2);
		}
		
		public void UnsetConfLineAmountUnderConsideration()
		{
			unsetValue(2);
		}
		
		public double GetConfLineBalanceCoverageAmount()
		{
			return getDoubleValue(3);
		}

		public void SetConfLineBalanceCoverageAmount(double value)
		{
			setDoubleValue(3, value);
		}

		public bool HasConfLineBalanceCoverageAmount()
		{
			return hasValue(3);
		}
		
		public void UnsetConfLineBalanceCoverageAmount()
		{
			unsetValue(3);
		}
		
		public double GetConfLineBudgetedAmount()
		{
			return getDoubleValue(4);
		}

		public void SetConfLineBudgetedAmount(double value)
		{
			setDoubleValue(4, value);
		}

		public bool HasConfLineBudgetedAmount()
		{
			return hasValue(4);
		}
		
		public void UnsetConfLineBudgetedAmount()
		{
			unsetValue(4);
		}
		
		public System.DateTime GetConfLineEffectivePeriodFrom()
		{
			return getDateValue(5);
		}

		public void SetConfLineEffectivePeriodFrom(System.DateTime value)
		{
			setDateValue(5, value);
		}

		public bool HasConfLineEffectivePeriodFrom()
		{
			return hasValue(5);
		}
		
		public void UnsetConfLineEffectivePeriodFrom()
		{
			unsetValue(5);
		}
		
		public System.DateTime GetConfLineEffectivePeriodTo()
		{
			return getDateValue(6);
		}

		public void SetConfLineEffectivePeriodTo(System.DateTime value)
		{
			setDateValue(6, value);
		}

		public bool HasConfLineEffectivePeriodTo()
		{
			return hasValue(6);
		}
		
		public void UnsetConfLineEffectivePeriodTo()
		{
			unsetValue(6);
		}
		
		public long GetConfLineNumber()
		{
			return getLongValue(7);
		}

		/// <summary>
		/// Private, and called only from the public constructor.
		/// </summary>
		private void setConfLineNumber(long value)
		{
			setLongValue(7, value);
		}
		
		public double GetConfLineSpentAmount()
		{
			return getDoubleValue(8);
		}

		public void SetConfLineSpentAmount(double value)
		{
			setDoubleValue(8, value);
		}

		public bool HasConfLineSpentAmount()
		{
			return hasValue(8);
		}
		
		public void UnsetConfLineSpentAmount()
		{
			unsetValue(8);
		}
		
		public string GetInstallationClusterCode()
		{
			return getStringValue(9);
		}

		public void SetInstallationClusterCode(string value)
		{
			setStringValue(9, value);
		}

		public bool HasInstallationClusterCode()
		{
			return hasValue(9);
		}
		
		public void UnsetInstallationClusterCode()
		{
			unsetValue(9);
		}
		
		public string GetInstallationClusterDescription()
		{
			return getStringValue(10);
		}

		public void SetInstallationClusterDescription(string value)
		{
			setStringValue(10, value);
		}

		public bool HasInstallationClusterDescription()
		{
			return hasValue(10);
		}
		
		public void UnsetInstallationClusterDescription()
		{
			unsetValue(10);
		}
		
		public string GetInstallationItem()
		{
			return getStringValue(11);
		}

		public void SetInstallationItem(string value)
		{
			setStringValue(11, value);
		}

		public bool HasInstallationItem()
		{
			return hasValue(11);
		}
		
		public void UnsetInstallationItem()
		{
			unsetValue(11);
		}
		
		public string GetInstallationItemDescription()
		{
			return getStringValue(12);
		}

		public void SetInstallationItemDescription(string value)
		{
			setStringValue(12, value);
		}

		public bool HasInstallationItemDescription()
		{
			return hasValue(12);
		}
		
		public void UnsetInstallationItemDescription()
		{
			unsetValue(12);
		}
		
		public string GetInstallationSerialNumber()
		{
			return getStringValue(13);
		}

		public void SetInstallationSerialNumber(string value)
		{
			setStringValue(13, value);
		}

		public bool HasInstallationSerialNumber()
		{
			return hasValue(13);
		}
		
		public void UnsetInstallationSerialNumber()
		{
			unsetValue(13);
		}
		
		/// <summary>
		/// Maps a Comp row index to that child's iterator: 14 and 15 match the CoverageTermView and
		/// TermTotal rows, and any other index returns null.
		/// </summary>
		protected override BdeIterator _createComponentIterator(int index) 
		{
			switch (index) {				   								
			case 14 : return new CoverageTermViewIterator();
			case 15 : return new TermTotalIterator();
			default : return null;
			};
		}  
		
		/// <summary>
		/// Any index outside the table returns null instead of throwing. For example, (1, 2) gives
		/// maxLength:30, while (5, 2) gives null because the confLineEffectivePeriodFrom row holds
		/// only a name and a type.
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
		/// Builds a list of key paths, each ending in a semicolon. With an empty parent name the
		/// list is ConfigurationLine.confLineNumber; then
		/// ConfigurationLine.CoverageTermView.coverageTermCoverageTypeCode;
		/// ConfigurationLine.CoverageTermView.coverageTermTermType; and
		/// ConfigurationLine.TermTotal.termType;.
		/// </summary>
		internal static string _getPrimaryKeys(string sParentName) {
			String sKeys = "";
			sKeys = sKeys + sParentName + CONFLINENUMBER + ";";
			// Child keys take this entity's own name from row 0 as their prefix, not sParentName.
			sKeys += CoverageTermView._getPrimaryKeys(s_metaData[0][ITEM_NAME] + ".");
			sKeys += TermTotal._getPrimaryKeys(s_metaData[0][ITEM_NAME] + ".");
			return sKeys;
		}
		
		
		
	}
}
