/*
 * Typed wrappers over a generic business-entity layer give access to installation-cluster records
 * and their line components. InstallationCluster_V3 keeps its layout in one static metadata table.
 * Row 0 names the entity, rows 1 to 34 are the fields, and row 35 is the line component; every
 * accessor passes that row number to the base class's generic get, set, has and unset calls.
 * InstallationCluster_V3Manager lists and fetches clusters and forwards subscription requests,
 * using the two iterator classes to cast the base class's untyped results. The primary-key string
 * is built from the entity and then from its line component, and the manager caches it after the
 * first request.
 */
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;
using System;

/// <summary>
/// Iterator over the line components of a cluster. ListInstallationClusterLine and
/// _createComponentIterator hand it out for component row 35.
/// </summary>
public class InstallationClusterLineIterator: BdeIterator
{
	public InstallationClusterLineIterator () { }
	/// <summary>
	/// Casts whatever the base iterator yields next, so anything in the stream that is not an
	/// InstallationClusterLine fails with an InvalidCastException here.
	/// </summary>
	public InstallationClusterLine NextElement()
	{
		return (InstallationClusterLine) _nextElement();
	}

	/// <summary>
	/// Supplies a blank line object whenever the base iterator asks for a new element, so the
	/// objects it produces have the line type that NextElement casts to.
	/// </summary>
	protected override BusinessDataEntity _createBde()
	{
		return new InstallationClusterLine();
	}
}

/// <summary>
/// Entry point for cluster queries and subscriptions. The generic list, show and _specific work is
/// done by BdeManager; this class supplies the entity name, the key list, blank entities and the
/// typed iterator.
/// </summary>
public class InstallationCluster_V3Manager: BdeManager
{
	/// <summary>
	/// Static cache for the key list; null means it has not been built yet, and it is shared by
	/// every manager instance.
	/// </summary>
	private static string _primaryKeys = null;

	public InstallationCluster_V3Manager () { }
	/// <summary>
	/// Passes -1 to the base list call in place of a caller-chosen limit; the overload below passes
	/// the caller's value unchanged. What -1 means is decided by the base class.
	/// </summary>
	public InstallationCluster_V3Iterator List()
	{
		return (InstallationCluster_V3Iterator) list(-1);
	}

	public InstallationCluster_V3Iterator List(int maxNrOfObjects)
	{
		return (InstallationCluster_V3Iterator) list(maxNrOfObjects);
	}
	
	/// <summary>
	/// Builds a key-only entity from the cluster code and lets the base show call look up the full
	/// record, then casts the result to the cluster type.
	/// </summary>
	public InstallationCluster_V3 Show(string p_installationClusterCode)
	{
		return (InstallationCluster_V3) show( new InstallationCluster_V3(p_installationClusterCode));
	}
	
	/// <summary>
	/// The control is cast to BusinessDataEntity before it reaches _specific, so an IPublishControl
	/// that is not also a business entity throws InvalidCastException here. The string names the
	/// operation, and it must match what the base call expects.
	/// </summary>
	public void SubscribeEvent(IPublishControl publishControl)
	{
		_specific((BusinessDataEntity) publishControl, "SubscribeEvent");
	}
	
	public void UnSubscribeEvent(IPublishControl publishControl)
	{
		_specific((BusinessDataEntity) publishControl, "UnSubscribeEvent");
	}
	/// <summary>
	/// Same cast as above, with the list-subscription operation name; the three subscription
	/// methods differ only in this string.
	/// </summary>
	public void SubscribeList(IPublishControl publishControl)
	{
		_specific((BusinessDataEntity) publishControl, "SubscribeList");
	}

	/// <summary>
	/// Blank entity for the base class to work with; it uses the internal parameterless
	/// constructor, so no key is set.
	/// </summary>
	protected override BusinessDataEntity _createBde()
	{
		return new InstallationCluster_V3();
	}

	/// <summary>
	/// Makes List return an InstallationCluster_V3Iterator; without this override the casts in both
	/// List overloads would fail.
	/// </summary>
	protected override BdeIterator _createIterator()
	{
		return new InstallationCluster_V3Iterator();
	}
	/// <summary>
	/// Must match row 0 of the entity's metadata table and the prefix of its field-name constants.
	/// </summary>
	protected override string _getBdeName()
	{
		return "InstallationCluster_V3";
	}
	protected override string _getPrimaryKeys()
	{
		// Built on first use only; metadata is static, so the result never changes afterwards. The
		// empty parent name means the cluster's own key has no prefix.
		if (_primaryKeys == null)
			_primaryKeys = InstallationCluster_V3._getPrimaryKeys("");
		return _primaryKeys;
	}
}
/// <summary>
/// Entity object for one cluster. Field values are addressed by their metadata row, and the lines
/// are handled through the inherited component calls.
/// </summary>
public class InstallationCluster_V3: BusinessDataEntity
{

	/// <summary>
	/// Row order is the contract: the number passed by each accessor, and the 35 used for
	/// components, are indexes into this array. Inserting or reordering a row would make accessors
	/// read the wrong field. Rows have two to four entries (name, type, then optional facets), and
	/// getMetaData depends on that varying length.
	/// </summary>
	private static string[][] s_metaData =
	{
		new []{"InstallationCluster_V3"},
		new []{"additionalInformation", "string", "maxLength:30"},
		new []{"calendarCode", "string", "maxLength:9"},
		new []{"contactPersonCode", "string", "maxLength:9"},
		new []{"contactPersonName", "string", "maxLength:35"},
		new []{"description", "string", "maxLength:50"},
		new []{"firstPreferredEngineerCode", "string", "maxLength:6"},
		new []{"firstPreferredEngineerName", "string", "maxLength:35"},
		new []{"installationClusterCode", "string", "maxLength:8"},
		new []{"installationClusterContractCode", "string", "maxLength:9"},
		new []{"installationClusterContractDescription", "string", "maxLength:30"},
		new []{"installationClusterContractEffPeriodFrom", "date"},
		new []{"installationClusterContractEffPeriodTo", "date"},
		new []{"installationClusterEffectivePeriodFrom", "dateTime"},
		new []{"laborRateCode", "string", "maxLength:3"},
		new []{"locationAddressCode", "string", "maxLength:9"},
		new []{"modem", "string", "maxLength:15"},
		new []{"priority", "byte", "totalDigits:2"},
		new []{"responsibleEngineerCode", "string", "maxLength:6"},
		new []{"secondPreferredEngineerCode", "string", "maxLength:6"},
		new []{"serviceAreaCode", "string", "maxLength:3"},
		new []{"serviceAreaDescription", "string", "maxLength:30"},
		new []{"serviceCenterCode", "string", "maxLength:6"},
		new []{"serviceCenterDescription", "string", "maxLength:30"},
		new []{"serviceDistanceZoneCode", "string", "maxLength:3"},
		new []{"soldToAddressCode", "string", "maxLength:9"},
		new []{"soldToBusinessPartnerCode", "string", "maxLength:9"},
		new []{"soldToBusinessPartnerDescription", "string", "maxLength:35"},
		new []{"travelDistanceInBaseUOMUOM", "string", "maxLength:3"},
		new []{"travelDistanceInBaseUOMValue", "decimal", "totalDigits:8", "fractionDigits:2"},
		new []{"travelTimeDuration", "string", "maxLength:24"},
		new []{"typeOfUsage", "string", "maxLength:3"},
		new []{"visitChargeInVisitChargeCurrencyValue", "decimal", "totalDigits:19", "fractionDigits:4"},
		new []{"vistChargeInVisitChargeCurrencyCurDesc", "string", "maxLength:30"},
		new []{"vistChargeInVisitChargeCurrencyCurrency", "string", "maxLength:3"},
		new []{"InstallationClusterLine", "Comp"}

	};

	//Fields
	public static string _ALL_ = "InstallationCluster_V3.*";
	/// <summary>
	/// Qualified field names, entity name plus dot plus field, matching the names in the metadata
	/// rows; INSTALLATIONCLUSTERCODE is also used when building the primary-key string.
	/// </summary>
	public static string ADDITIONALINFORMATION = "InstallationCluster_V3.additionalInformation";
	public static string CALENDARCODE = "InstallationCluster_V3.calendarCode";
	public static string CONTACTPERSONCODE = "InstallationCluster_V3.contactPersonCode";
	public static string CONTACTPERSONNAME = "InstallationCluster_V3.contactPersonName";
	public static string DESCRIPTION = "InstallationCluster_V3.description";
	public static string FIRSTPREFERREDENGINEERCODE = "InstallationCluster_V3.firstPreferredEngineerCode";
	public static string FIRSTPREFERREDENGINEERNAME = "InstallationCluster_V3.firstPreferredEngineerName";
	public static string INSTALLATIONCLUSTERCODE = "InstallationCluster_V3.installationClusterCode";
	public static string INSTALLATIONCLUSTERCONTRACTCODE = "InstallationCluster_V3.installationClusterContractCode";
	public static string INSTALLATIONCLUSTERCONTRACTDESCRIPTION = "InstallationCluster_V3.installationClusterContractDescription";
	public static string INSTALLATIONCLUSTERCONTRACTEFFPERIODFROM = "InstallationCluster_V3.installationClusterContractEffPeriodFrom";
	public static string INSTALLATIONCLUSTERCONTRACTEFFPERIODTO = "InstallationCluster_V3.installationClusterContractEffPeriodTo";
	public static string INSTALLATIONCLUSTEREFFECTIVEPERIODFROM = "InstallationCluster_V3.installationClusterEffectivePeriodFrom";
	public static string LABORRATECODE = "InstallationCluster_V3.laborRateCode";
	public static string LOCATIONADDRESSCODE = "InstallationCluster_V3.locationAddressCode";
	public static string MODEM = "InstallationCluster_V3.modem";
	public static string PRIORITY = "InstallationCluster_V3.priority";
	public static string RESPONSIBLEENGINEERCODE = "InstallationCluster_V3.responsibleEngineerCode";
	public static string SECONDPREFERREDENGINEERCODE = "InstallationCluster_V3.secondPreferredEngineerCode";
	public static string SERVICEAREACODE = "InstallationCluster_V3.serviceAreaCode";
	public static string SERVICEAREADESCRIPTION = "InstallationCluster_V3.serviceAreaDescription";
	public static string SERVICECENTERCODE = "InstallationCluster_V3.serviceCenterCode";
	public static string SERVICECENTERDESCRIPTION = "InstallationCluster_V3.serviceCenterDescription";
	public static string SERVICEDISTANCEZONECODE = "InstallationCluster_V3.serviceDistanceZoneCode";
	public static string SOLDTOADDRESSCODE = "InstallationCluster_V3.soldToAddressCode";
	public static string SOLDTOBUSINESSPARTNERCODE = "InstallationCluster_V3.soldToBusinessPartnerCode";
	public static string SOLDTOBUSINESSPARTNERDESCRIPTION = "InstallationCluster_V3.soldToBusinessPartnerDescription";
	public static string TRAVELDISTANCEINBASEUOMUOM = "InstallationCluster_V3.travelDistanceInBaseUOMUOM";
	public static string TRAVELDISTANCEINBASEUOMVALUE = "InstallationCluster_V3.travelDistanceInBaseUOMValue";
	public static string TRAVELTIMEDURATION = "InstallationCluster_V3.travelTimeDuration";
	public static string TYPEOFUSAGE = "InstallationCluster_V3.typeOfUsage";
	public static string VISITCHARGEINVISITCHARGECURRENCYVALUE = "InstallationCluster_V3.visitChargeInVisitChargeCurrencyValue";
	public static string VISTCHARGEINVISITCHARGECURRENCYCURDESC = "InstallationCluster_V3.vistChargeInVisitChargeCurrencyCurDesc";
	public static string VISTCHARGEINVISITCHARGECURRENCYCURRENCY = "InstallationCluster_V3.vistChargeInVisitChargeCurrencyCurrency";




	/// <summary>
	/// Internal so that only the manager and iterator can create unkeyed instances for the base
	/// class to fill. Row 0 has a single entry, so the name passed is "InstallationCluster_V3".
	/// </summary>
	internal InstallationCluster_V3() : base(s_metaData[0][ITEM_NAME])
	{
	}

	/// <summary>
	/// Sets the cluster code, which is the only key column, through the private setter; this is the
	/// only way code outside the class can give the key a value.
	/// </summary>
	public InstallationCluster_V3(string p_installationClusterCode) : base( s_metaData[0][ITEM_NAME])
	{
		setInstallationClusterCode (p_installationClusterCode);
	}



	/// <summary>
	/// 35 is the component row of the metadata table; _createComponentIterator maps it to the line
	/// iterator this method casts to.
	/// </summary>
	public InstallationClusterLineIterator ListInstallationClusterLine ()
	{
	 	 return (InstallationClusterLineIterator) listComponents (35);	
		
	}

	public InstallationClusterLine CreateInstallationClusterLine (long	p_lineNumber)
	{
		// The line gets its line number before it is registered, so the component is created with
		// its key set; the returned object can then be filled in by the caller.
		InstallationClusterLine aInstallationClusterLine = new InstallationClusterLine(p_lineNumber);
		createComponent(aInstallationClusterLine);
		return aInstallationClusterLine;
		
	}


	/// <summary>
	/// Creates an instance of InstallationClusterLine with primary keys being
	/// set later
	/// </summary>
	public InstallationClusterLine CreateInstallationClusterLine ()
	{
		// Registers a line with no line number, so the caller must set the key on the returned
		// object before it is used.
		InstallationClusterLine aInstallationClusterLine = new InstallationClusterLine();
		createComponent(aInstallationClusterLine);
		return aInstallationClusterLine;
		
	}



	/// <summary>
	/// Get an instance of InstallationClusterLine to change with primary
	/// keys already set.
	/// </summary>
	
	public InstallationClusterLine ChangeInstallationClusterLine (long	p_lineNumber)
	{
		// Only the key is set on this line object; it is registered as a change so that the caller
		// can set the fields to update on the returned object.
		InstallationClusterLine aInstallationClusterLine = new InstallationClusterLine(p_lineNumber);
		changeComponent(aInstallationClusterLine);
		return aInstallationClusterLine;
		
	}


	/// <summary>
	/// Delete an instance of InstallationClusterLine with primary
	/// keys being already set.
	/// </summary>
	public void DeleteInstallationClusterLine (long	p_lineNumber)
	{
		// A new key-only line identifies the component to delete, so the caller needs no loaded
		// instance.
		InstallationClusterLine aInstallationClusterLine = new InstallationClusterLine(p_lineNumber);
		deleteComponent(aInstallationClusterLine);
		
	}


	/// <summary>
	/// Delete an existing instance of InstallationClusterLine.
	/// </summary>
	public void DeleteInstallationClusterLine(InstallationClusterLine componentToDelete)
	{ 
		// Takes an instance the caller already holds, which may come from the line iterator,
		// instead of building one from a key.
		deleteExistingComponent (componentToDelete);
			
	}


	public string GetAdditionalInformation ()
	{
		// Index 1 is the additionalInformation row (string, maxLength 30); each field below
		// follows the same pattern with its own row number.
		return getStringValue (1);
	}
	public void SetAdditionalInformation (string	value)
	{
		// The maxLength facet lives in the metadata table; this setter passes the value on without
		// checking its length.
		setStringValue (1, value);
	}
	public Boolean HasAdditionalInformation ()
	{
		// Has and Unset let a field be absent as well as set, so callers can tell "not given" from
		// an empty or default value.
		return hasValue (1);
	}

	public void UnsetAdditionalInformation()
	{
		unsetValue(1); 	 
	}
	public string GetCalendarCode ()
	{
		return getStringValue (2);
	}
	public void SetCalendarCode (string	value)
	{
		setStringValue (2, value);
	}
	public Boolean HasCalendarCode ()
	{
		return hasValue (2);
	}

	public void UnsetCalendarCode()
	{
		unsetValue(2); 	 
	}
	public string GetContactPersonCode ()
	{
		return getStringValue (3);
	}
	public void SetContactPersonCode (string	value)
	{
		setStringValue (3, value);
	}
	public Boolean HasContactPersonCode ()
	{
		return hasValue (3);
	}

	public void UnsetContactPersonCode()
	{
		unsetValue(3); 	 
	}
	public string GetContactPersonName ()
	{
		return getStringValue (4);
	}
	public void SetContactPersonName (string	value)
	{
		setStringValue (4, value);
	}
	public Boolean HasContactPersonName ()
	{
		return hasValue (4);
	}

	public void UnsetContactPersonName()
	{
		unsetValue(4); 	 
	}
	public string GetDescription ()
	{
		return getStringValue (5);
	}
	public void SetDescription (string	value)
	{
		setStringValue (5, value);
	}
	public Boolean HasDescription ()
	{
		return hasValue (5);
	}

	public void UnsetDescription()
	{
		unsetValue(5); 	 
	}
	public string GetFirstPreferredEngineerCode ()
	{
		return getStringValue (6);
	}
	public void SetFirstPreferredEngineerCode (string	value)
	{
		setStringValue (6, value);
	}
	public Boolean HasFirstPreferredEngineerCode ()
	{
		return hasValue (6);
	}

	public void UnsetFirstPreferredEngineerCode()
	{
		unsetValue(6); 	 
	}
	public string GetFirstPreferredEngineerName ()
	{
		return getStringValue (7);
	}
	public void SetFirstPreferredEngineerName (string	value)
	{
		setStringValue (7, value);
	}
	public Boolean HasFirstPreferredEngineerName ()
	{
		return hasValue (7);
	}

	public void UnsetFirstPreferredEngineerName()
	{
		unsetValue(7); 	 
	}
	public string GetInstallationClusterCode ()
	{
		// Row 8 is the key column. It has a public getter but only a private setter, and no Has or
		// Unset, because the key is fixed by the constructor.
		return getStringValue (8);
	}
	/// <summary>
	/// No access modifier, so it is private; the keyed constructor is its only caller in this
	/// class.
	/// </summary>
	void setInstallationClusterCode (string	value)
	{
		setStringValue (8, value);
	}


	public string GetInstallationClusterContractCode ()
	{
		return getStringValue (9);
	}
	public void SetInstallationClusterContractCode (string	value)
	{
		setStringValue (9, value);
	}
	public Boolean HasInstallationClusterContractCode ()
	{
		return hasValue (9);
	}

	public void UnsetInstallationClusterContractCode()
	{
		unsetValue(9); 	 
	}
	public string GetInstallationClusterContractDescription ()
	{
		return getStringValue (10);
	}
	public void SetInstallationClusterContractDescription (string	value)
	{
		setStringValue (10, value);
	}
	public Boolean HasInstallationClusterContractDescription ()
	{
		return hasValue (10);
	}

	public void UnsetInstallationClusterContractDescription()
	{
		unsetValue(10); 	 
	}
	public DateTime GetInstallationClusterContractEffPeriodFrom ()
	{
		// Rows 11 and 12 are typed "date" and use the date accessors. Row 13 below is "dateTime"
		// and uses the date-time accessors, even though all three expose a DateTime.
		return getDateValue (11);
	}
	public void SetInstallationClusterContractEffPeriodFrom (DateTime	value)
	{
		setDateValue (11, value);
	}
	public Boolean HasInstallationClusterContractEffPeriodFrom ()
	{
		return hasValue (11);
	}

	public void UnsetInstallationClusterContractEffPeriodFrom()
	{
		unsetValue(11); 	 
	}
	public DateTime GetInstallationClusterContractEffPeriodTo ()
	{
		return getDateValue (12);
	}
	public void SetInstallationClusterContractEffPeriodTo (DateTime	value)
	{
		setDateValue (12, value);
	}
	public Boolean HasInstallationClusterContractEffPeriodTo ()
	{
		return hasValue (12);
	}

	public void UnsetInstallationClusterContractEffPeriodTo()
	{
		unsetValue(12); 	 
	}
	public DateTime GetInstallationClusterEffectivePeriodFrom ()
	{
		// Date-time variant, matching the "dateTime" type of row 13.
		return getDateTimeValue (13);
	}
	public void SetInstallationClusterEffectivePeriodFrom (DateTime	value)
	{
		setDateTimeValue (13, value);
	}
	public Boolean HasInstallationClusterEffectivePeriodFrom ()
	{
		return hasValue (13);
	}

	public void UnsetInstallationClusterEffectivePeriodFrom()
	{
		unsetValue(13); 	 
	}
	public string GetLaborRateCode ()
	{
		return getStringValue (14);
	}
	public void SetLaborRateCode (string	value)
	{
		setStringValue (14, value);
	}
	public Boolean HasLaborRateCode ()
	{
		return hasValue (14);
	}

	public void UnsetLaborRateCode()
	{
		unsetValue(14); 	 
	}
	public string GetLocationAddressCode ()
	{
		return getStringValue (15);
	}
	public void SetLocationAddressCode (string	value)
	{
		setStringValue (15, value);
	}
	public Boolean HasLocationAddressCode ()
	{
		return hasValue (15);
	}

	public void UnsetLocationAddressCode()
	{
		unsetValue(15); 	 
	}
	public string GetModem ()
	{
		return getStringValue (16);
	}
	public void SetModem (string	value)
	{
		setStringValue (16, value);
	}
	public Boolean HasModem ()
	{
		return hasValue (16);
	}

	public void UnsetModem()
	{
		unsetValue(16); 	 
	}
	public byte GetPriority ()
	{
		// Row 17 is typed "byte" with totalDigits 2; the setter takes any byte and passes it on
		// unchecked.
		return getByteValue (17);
	}
	public void SetPriority (byte	value)
	{
		setByteValue (17, value);
	}
	public Boolean HasPriority ()
	{
		return hasValue (17);
	}

	public void UnsetPriority()
	{
		unsetValue(17); 	 
	}
	public string GetResponsibleEngineerCode ()
	{
		return getStringValue (18);
	}
	public void SetResponsibleEngineerCode (string	value)
	{
		setStringValue (18, value);
	}
	public Boolean HasResponsibleEngineerCode ()
	{
		return hasValue (18);
	}

	public void UnsetResponsibleEngineerCode()
	{
		unsetValue(18); 	 
	}
	public string GetSecondPreferredEngineerCode ()
	{
		return getStringValue (19);
	}
	public void SetSecondPreferredEngineerCode (string	value)
	{
		setStringValue (19, value);
	}
	public Boolean HasSecondPreferredEngineerCode ()
	{
		return hasValue (19);
	}

	public void UnsetSecondPreferredEngineerCode()
	{
		unsetValue(19); 	 
	}
	public string GetServiceAreaCode ()
	{
		return getStringValue (20);
	}
	public void SetServiceAreaCode (string	value)
	{
		setStringValue (20, value);
	}
	public Boolean HasServiceAreaCode ()
	{
		return hasValue (20);
	}

	public void UnsetServiceAreaCode()
	{
		unsetValue(20); 	 
	}
	public string GetServiceAreaDescription ()
	{
		return getStringValue (21);
	}
	public void SetServiceAreaDescription (string	value)
	{
		setStringValue (21, value);
	}
	public Boolean HasServiceAreaDescription ()
	{
		return hasValue (21);
	}

	public void UnsetServiceAreaDescription()
	{
		unsetValue(21); 	 
	}
	public string GetServiceCenterCode ()
	{
		return getStringValue (22);
	}
	public void SetServiceCenterCode (string	value)
	{
		setStringValue (22, value);
	}
	public Boolean HasServiceCenterCode ()
	{
		return hasValue (22);
	}

	public void UnsetServiceCenterCode()
	{
		unsetValue(22); 	 
	}
	public string GetServiceCenterDescription ()
	{
		return getStringValue (23);
	}
	public void SetServiceCenterDescription (string	value)
	{
		setStringValue (23, value);
	}
	public Boolean HasServiceCenterDescription ()
	{
		return hasValue (23);
	}

	public void UnsetServiceCenterDescription()
	{
		unsetValue(23); 	 
	}
	public string GetServiceDistanceZoneCode ()
	{
		return getStringValue (24);
	}
	public void SetServiceDistanceZoneCode (string	value)
	{
		setStringValue (24, value);
	}
	public Boolean HasServiceDistanceZoneCode ()
	{
		return hasValue (24);
	}

	public void UnsetServiceDistanceZoneCode()
	{
		unsetValue(24); 	 
	}
	public string GetSoldToAddressCode ()
	{
		return getStringValue (25);
	}
	public void SetSoldToAddressCode (string	value)
	{
		setStringValue (25, value);
	}
	public Boolean HasSoldToAddressCode ()
	{
		return hasValue (25);
	}

	public void UnsetSoldToAddressCode()
	{
		unsetValue(25); 	 
	}
	public string GetSoldToBusinessPartnerCode ()
	{
		return getStringValue (26);
	}
	public void SetSoldToBusinessPartnerCode (string	value)
	{
		setStringValue (26, value);
	}
	public Boolean HasSoldToBusinessPartnerCode ()
	{
		return hasValue (26);
	}

	public void UnsetSoldToBusinessPartnerCode()
	{
		unsetValue(26); 	 
	}
	public string GetSoldToBusinessPartnerDescription ()
	{
		return getStringValue (27);
	}
	public void SetSoldToBusinessPartnerDescription (string	value)
	{
		setStringValue (27, value);
	}
	public Boolean HasSoldToBusinessPartnerDescription ()
	{
		return hasValue (27);
	}

	public void UnsetSoldToBusinessPartnerDescription()
	{
		unsetValue(27); 	 
	}
	public string GetTravelDistanceInBaseUOMUOM ()
	{
		return getStringValue (28);
	}
	public void SetTravelDistanceInBaseUOMUOM (string	value)
	{
		setStringValue (28, value);
	}
	public Boolean HasTravelDistanceInBaseUOMUOM ()
	{
		return hasValue (28);
	}

	public void UnsetTravelDistanceInBaseUOMUOM()
	{
		unsetValue(28); 	 
	}
	public double GetTravelDistanceInBaseUOMValue ()
	{
		// Row 29 is typed "decimal" (totalDigits 8, fractionDigits 2) but is exposed through
		// double accessors.
		return getDoubleValue (29);
	}
	public void SetTravelDistanceInBaseUOMValue (double	value)
	{
		setDoubleValue (29, value);
	}
	public Boolean HasTravelDistanceInBaseUOMValue ()
	{
		return hasValue (29);
	}

	public void UnsetTravelDistanceInBaseUOMValue()
	{
		unsetValue(29); 	 
	}
	public string GetTravelTimeDuration ()
	{
		return getStringValue (30);
	}
	public void SetTravelTimeDuration (string	value)
	{
		setStringValue (30, value);
	}
	public Boolean HasTravelTimeDuration ()
	{
		return hasValue (30);
	}

	public void UnsetTravelTimeDuration()
	{
		unsetValue(30); 	 
	}
	public string GetTypeOfUsage ()
	{
		return getStringValue (31);
	}
	public void SetTypeOfUsage (string	value)
	{
		setStringValue (31, value);
	}
	public Boolean HasTypeOfUsage ()
	{
		return hasValue (31);
	}

	public void UnsetTypeOfUsage()
	{
		unsetValue(31); 	 
	}
	public double GetVisitChargeInVisitChargeCurrencyValue ()
	{
		// Row 32 is typed "decimal" (totalDigits 19, fractionDigits 4) and, like row 29, is read
		// and written as a double.
		return getDoubleValue (32);
	}
	public void SetVisitChargeInVisitChargeCurrencyValue (double	value)
	{
		setDoubleValue (32, value);
	}
	public Boolean HasVisitChargeInVisitChargeCurrencyValue ()
	{
		return hasValue (32);
	}

	public void UnsetVisitChargeInVisitChargeCurrencyValue()
	{
		unsetValue(32); 	 
	}
	public string GetVistChargeInVisitChargeCurrencyCurDesc ()
	{
		return getStringValue (33);
	}
	public void SetVistChargeInVisitChargeCurrencyCurDesc (string	value)
	{
		setStringValue (33, value);
	}
	public Boolean HasVistChargeInVisitChargeCurrencyCurDesc ()
	{
		return hasValue (33);
	}

	public void UnsetVistChargeInVisitChargeCurrencyCurDesc()
	{
		unsetValue(33); 	 
	}
	public string GetVistChargeInVisitChargeCurrencyCurrency ()
	{
		// Row 34 is the last scalar field; the next row, 35, is the component entry handled below.
		return getStringValue (34);
	}
	public void SetVistChargeInVisitChargeCurrencyCurrency (string	value)
	{
		setStringValue (34, value);
	}
	public Boolean HasVistChargeInVisitChargeCurrencyCurrency ()
	{
		return hasValue (34);
	}

	public void UnsetVistChargeInVisitChargeCurrencyCurrency()
	{
		unsetValue(34); 	 
	}
	
	/// <summary>
	/// Called by the base class when it needs an iterator for a component row.
	/// </summary>
	protected override BdeIterator _createComponentIterator(Int32 index)
	{
		switch (index)
		{
			// Row 35 is the only "Comp" row in the metadata, so it is the only index that yields
			// an iterator.
			case 35:
				return new InstallationClusterLineIterator();
			default:
				// Any other index, including scalar field rows, gets null.
				return null;
		}
	}
	
	/// <summary>
	/// Reads one entry of the metadata table by row and position. Any index error becomes null, so
	/// a caller can ask for a position a row lacks: the calendarCode row has three entries, so
	/// position 3 returns null. The date rows have two entries, so position 2 is already null for
	/// them.
	/// </summary>
	protected override string getMetaData (Int32 ItemIndex, Int32 ProperyIndex)
	{
		try 
		{
			return s_metaData[ItemIndex][ProperyIndex];
		}
		catch (Exception)
		{
			return null;
		}
	}

	/// <summary>
	/// Returns the key list as qualified names, each followed by a semicolon, with the parent
	/// prefix placed before the cluster's own key. The keys of the line component come after it.
	/// </summary>
	internal static string _getPrimaryKeys(string sParentName)
	{
		string sPrimaryKeys = "";

		
		// With the empty prefix the manager passes, this adds
		// "InstallationCluster_V3.installationClusterCode;".
		sPrimaryKeys = sPrimaryKeys + sParentName + INSTALLATIONCLUSTERCODE + ";";
		// Row 0's name plus a dot becomes the prefix for the line keys, so they appear qualified
		// by this entity's name after the cluster key.
		sPrimaryKeys = sPrimaryKeys + InstallationClusterLine._getPrimaryKeys(s_metaData[0][ITEM_NAME] + ".");
		
		return sPrimaryKeys;
	}


}
/// <summary>
/// Typed iterator returned by the manager's List methods.
/// </summary>
public class InstallationCluster_V3Iterator: BdeIterator
{
	public InstallationCluster_V3Iterator () { }
	public InstallationCluster_V3 NextElement()
	{
		// Same cast as in the line iterator, so an element of another type throws
		// InvalidCastException.
		return (InstallationCluster_V3) _nextElement();
	}

	protected override BusinessDataEntity _createBde()
	{
		// Uses the internal constructor, so the base iterator gets unkeyed entities that it can
		// fill from the results.
		return new InstallationCluster_V3();
	}

}
