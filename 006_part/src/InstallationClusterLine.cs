/*
 * Represents one installation cluster line as a business data entity: a static metadata table
 * describes eight properties, and typed Get/Set/Has/Unset accessors read and write base-class
 * storage by slot number. Each slot number equals the property's metadata row, and row 0 holds the
 * item name, so property #0 is slot 1 and #7 is slot 8. The line number can be assigned only
 * through the public constructor, and it alone makes up the key string from _getPrimaryKeys.
 * Metadata lookups outside the table return null rather than throwing.
 */
using System;

using GalraVio.Adapter.BdeImpl;

public class InstallationClusterLine : BusinessDataEntity
{
	/// <summary>
	/// Row 0 holds only the item name; each later row holds property name, type, then zero or more
	/// restriction strings, so rows differ in length.
	/// </summary>
	static string[][] s_metaData = new string[][]{
		new string[] {
			"InstallationClusterLine" },	// ItemName
		new string[] { 
			"businessPartnerSerialNumber",	// ItemProperyName #0
			"string",	// ItemProperyType
			"maxLength:30" },	// Restriction
		new string[] { 
			"installationStatus",	// ItemProperyName #1
			"string",	// ItemProperyType
			"enumeration:",	// Restriction
			"enumeration:installed",	// Restriction
			"enumeration:removed",	// Restriction
			"enumeration:to.be.installed",	// Restriction
			"enumeration:to.be.removed" },	// Restriction
		new string[] { 
			"item",	// ItemProperyName #2
			"string",	// ItemProperyType
			"maxLength:47" },	// Restriction
		new string[] { 
			"itemDescription",	// ItemProperyName #3
			"string",	// ItemProperyType
			"maxLength:50" },	// Restriction
		new string[] { 
			"lineNumber",	// ItemProperyName #4
			"long",	// ItemProperyType
			"totalDigits:4" },	// Restriction
		new string[] { 
			"numberOfItems",	// ItemProperyName #5
			"long",	// ItemProperyType
			"totalDigits:3" },	// Restriction
		new string[] { 
			"serialNumber",	// ItemProperyName #6
			"string",	// ItemProperyType
			"maxLength:30" },	// Restriction
		new string[] { 
			"statusTime",	// ItemProperyName #7
			"dateTime" }	// ItemProperyType
		};

	/// <summary>
	/// Each constant is the property name qualified with the entity name; _ALL_ uses a wildcard
	/// instead of a property.
	/// </summary>
	public static string _ALL_ = "InstallationClusterLine.*";
		public static string BUSINESSPARTNERSERIALNUMBER = "InstallationClusterLine.businessPartnerSerialNumber";	// #0
		public static string INSTALLATIONSTATUS = "InstallationClusterLine.installationStatus";	// #1
		public static string ITEM = "InstallationClusterLine.item";	// #2
		public static string ITEMDESCRIPTION = "InstallationClusterLine.itemDescription";	// #3
		public static string LINENUMBER = "InstallationClusterLine.lineNumber";	// #4
		public static string NUMBEROFITEMS = "InstallationClusterLine.numberOfItems";	// #5
		public static string SERIALNUMBER = "InstallationClusterLine.serialNumber";	// #6
		public static string STATUSTIME = "InstallationClusterLine.statusTime";	// #7


	/// <summary>
	/// Leaves every slot unset, including the line number.
	/// </summary>
	internal InstallationClusterLine()
		: base(s_metaData[0][BusinessDataEntity.ITEM_NAME])
	{ }

	/// <summary>
	/// The only outside path for setting the line number, because its setter is private.
	/// </summary>
	public InstallationClusterLine(long p_lineNumber)
		: base(s_metaData[0][BusinessDataEntity.ITEM_NAME])
	{
		setLineNumber(p_lineNumber);
	}

	#region Access methods
	public string GetBusinessPartnerSerialNumber()
	{
		// Slot 1 is metadata row 1 (property #0); every accessor below adds one to its property
		// number the same way.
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

	public string GetInstallationStatus()
	{
		return getStringValue(2);
	}

	public void SetInstallationStatus(string value)
	{
		setStringValue(2, value);
	}

	public bool HasInstallationStatus()
	{
		return hasValue(2);
	}

	public void UnsetInstallationStatus()
	{
		unsetValue(2);
	}

	public string GetItem()
	{
		return getStringValue(3);
	}

	public void SetItem(string value)
	{
		setStringValue(3, value);
	}

	public bool HasItem()
	{
		return hasValue(3);
	}

	public void UnsetItem()
	{
		unsetValue(3);
	}

	public string GetItemDescription()
	{
		return getStringValue(4);
	}

	public void SetItemDescription(string value)
	{
		setStringValue(4, value);
	}

	public bool HasItemDescription()
	{
		return hasValue(4);
	}

	public void UnsetItemDescription()
	{
		unsetValue(4);
	}

	public long GetLineNumber()
	{
		return getLongValue(5);
	}
	/// <summary>
	/// Private, so the line number cannot change after construction except from inside this class.
	/// </summary>
	private void setLineNumber(long value)
	{
		setLongValue(5, value);
	}

	public long GetNumberOfItems()
	{
		return getLongValue(6);
	}

	public void SetNumberOfItems(long value)
	{
		setLongValue(6, value);
	}

	public bool HasNumberOfItems()
	{
		return hasValue(6);
	}

	public void UnsetNumberOfItems()
	{
		unsetValue(6);
	}

	public string GetSerialNumber()
	{
		return getStringValue(7);
	}

	public void SetSerialNumber(string value)
	{
		setStringValue(7, value);
	}

	public bool HasSerialNumber()
	{
		return hasValue(7);
	}

	public void UnsetSerialNumber()
	{
		unsetValue(7);
	}

	public DateTime GetStatusTime()
	{
		// Slot 8 is the last metadata row, statusTime.
		return getDateTimeValue(8);
	}

	public void SetStatusTime(DateTime value)
	{
		setDateTimeValue(8, value);
	}

	public bool HasStatusTime()
	{
		return hasValue(8);
	}

	public void UnsetStatusTime()
	{
		unsetValue(8);
	}


	#endregion Access methods

	/// <summary>
	/// Returns null for every index; this entity holds only simple values.
	/// </summary>
	protected override BdeIterator _createComponentIterator(int index) { return null; }

	// ----- array interfaces for special components -----
	protected override string getMetaData(int ItemIndex, int ProperyIndex)
	{
		try
		{
			// For example (5, 2) gives "totalDigits:4" from the lineNumber row, while (5, 3) is
			// past that row's end, throws, and yields null below.
			return s_metaData[ItemIndex][ProperyIndex];
		}
		catch (Exception) 
		{
			return null;
		}	
	}

	internal static string _getPrimaryKeys(string sParentName)
	{
		string sKeys = "";

		// The parent name is joined directly with no separator added, so parent "P." gives
		// "P.InstallationClusterLine.lineNumber;".
		sKeys += sParentName + InstallationClusterLine.LINENUMBER +";" ;
		return sKeys;
	}

}  //end InstallationClusterLine
