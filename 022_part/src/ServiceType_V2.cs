/*
 * Defines a service type record whose five string fields are stored by position in the base
 * entity, with a static table giving each field's name, type and limits. Row 0 of that table names
 * the entity, and rows 1 to 5 match the indices the accessors pass to getStringValue, hasValue and
 * unsetValue. getMetaData reads the same table for the base class.
 */
using System;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

public class ServiceType_V2 : BusinessDataEntity
{
	/// <summary>
	/// Filled by the static constructor before any instance is built, so row 0 is already there
	/// when either constructor reads it.
	/// </summary>
	private static String[][] s_metaData;

	/// <summary>
	/// Qualified names of the form entity.field, set in the static constructor; _ALL_ uses * in
	/// place of a field name.
	/// </summary>
	public static String _ALL_;
	public static String AVAILABILITYTYPECODE;
	public static String COVERAGETYPECODE;
	public static String DESCRIPTION;
	public static String SERVICEPRIORITY;
	public static String SERVICETYPECODE;
        
	 /// <summary>
	 /// Builds an entity with no key; ServiceType_V2Iterator and the manager use it to create blank
	 /// instances.
	 /// </summary>
	 internal ServiceType_V2() : base(s_metaData[0][BusinessDataEntity.ITEM_NAME])
	{
	}
        /// <summary>
        /// The key can only be set here, since setServiceTypeCode is private.
        /// </summary>
        public ServiceType_V2(String p_serviceTypeCode) : base(s_metaData[0][BusinessDataEntity.ITEM_NAME])
        {
                setServiceTypeCode(p_serviceTypeCode);
	}

	public String GetAvailabilityTypeCode()
	{
		return getStringValue(1);
	}
        public void SetAvailabilityTypeCode(String value)
	{
		setStringValue(1, value);
	}
	public bool HasAvailabilityTypeCode()
	{
		return hasValue(1);
	}
	public void UnsetAvailabilityTypeCode()
	{
		unsetValue(1);
	}

	public String GetCoverageTypeCode()
	{
		return getStringValue(2);
	}
        public void SetCoverageTypeCode(String value)
	{
		setStringValue(2, value);
	}
	public bool HasCoverageTypeCode()
	{
		return hasValue(2);
	}
	public void UnsetCoverageTypeCode()
	{
		unsetValue(2);
	}

	public String GetDescription()
	{
		return getStringValue(3);
	}
        public void SetDescription(String value)
	{
		setStringValue(3, value);
	}
	public bool HasDescription()
	{
		return hasValue(3);
	}
	public void UnsetDescription()
	{
		unsetValue(3);
	}

	public String GetServicePriority()
	{
		return getStringValue(4);
	}
        public void SetServicePriority(String value)
	{
		setStringValue(4, value);
	}
	public bool HasServicePriority()
	{
		return hasValue(4);
	}
	public void UnsetServicePriority()
	{
		unsetValue(4);
	}

	public String GetServiceTypeCode()
	{
		return getStringValue(5);
	}
 	private void setServiceTypeCode(String value)
	{
		setStringValue(5, value);
	}

	protected override BdeIterator _createComponentIterator(int index)
	{
		return null;
	}
	/// <summary>
	/// Returns null instead of throwing when either index lies outside the table; for example (1,3)
	/// gives null because row 1 holds three entries, while (2,3) gives minLength:1.
	/// </summary>
	protected override String getMetaData(int ItemIndex, int ProperyIndex)
	{
		try
		{
			return s_metaData[ItemIndex][ProperyIndex];
		} catch(Exception)
		{
			return null;
		}
	}
	/// <summary>
	/// Appends the key field name to the given prefix and ends it with a semicolon; with an empty
	/// prefix the result is ServiceType_V2.serviceTypeCode;.
	/// </summary>
	internal static String _getPrimaryKeys(String sParentName)
	{
		String sKeys = "";

		sKeys += sParentName + SERVICETYPECODE + ";";

		return sKeys;
	}
	static ServiceType_V2()
	{
		// Row order must stay in step with the indices 1 to 5 used by the accessors, or fields
		// would get the wrong name and limits.
		s_metaData = new String[][]{
new String[]{"ServiceType_V2"},
new String[]{"availabilityTypeCode", "string", "maxLength:6"},
new String[]{"coverageTypeCode", "string", "maxLength:3", "minLength:1"},
new String[]{"description", "string", "maxLength:30", "minLength:1"},
new String[]{"servicePriority", "string", "enumeration:emergency", "enumeration:normal"},
new String[]{"serviceTypeCode", "string", "maxLength:3", "minLength:1"},
		};

		_ALL_ = "ServiceType_V2.*";
		AVAILABILITYTYPECODE = "ServiceType_V2.availabilityTypeCode";
		COVERAGETYPECODE = "ServiceType_V2.coverageTypeCode";
		DESCRIPTION = "ServiceType_V2.description";
		SERVICEPRIORITY = "ServiceType_V2.servicePriority";
		SERVICETYPECODE = "ServiceType_V2.serviceTypeCode";
	}
}
