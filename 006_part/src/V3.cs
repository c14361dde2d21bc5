using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;
using System;

/// <summary>
/// Typed iterator over the lines of one cluster. It creates empty InstallationClusterLine instances
/// for the base iterator to fill.
/// </summary>
public class InstallationClusterLineIterator: BdeIterator
{
	public InstallationClusterLineIterator () { }
	public InstallationClusterLine NextElement()
	{
		return (InstallationClusterLine) _nextElement();
	}

	protected override BusinessDataEntity _createBde()
	{
		return new InstallationClusterLine();
	}
}

public class InstallationCluster_V3Manager: BdeManager
{
	private static string _primaryKeys = null;

	public InstallationCluster_V3Manager () { }
	/// <summary>
	/// Passes -1 as the maximum count. The overload below forwards its count unchanged, so the
	/// meaning of -1 rests with the base list.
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
	/// Looks the cluster up through a new entity that carries only the cluster code as its key. The
	/// base show call returns the entity that comes back, cast to this type.
	/// </summary>
	public InstallationCluster_V3 Show(string p_installationClusterCode)
	{
		return (InstallationCluster_V3) show( new InstallationCluster_V3(p_installationClusterCode));
	}
	
	/// <summary>
	/// The publish control is cast to BusinessDataEntity, so any IPublishControl that is not also a
	/// BusinessDataEntity fails here with an InvalidCastException. The same holds for the other
	/// subscribe calls.
	/// </summary>
	public void SubscribeEvent(IPublishControl publishControl)
	{
		_specific((BusinessDataEntity) publishControl, "SubscribeEvent");
	}
	
	public void UnSubscribeEvent(IPublishControl publishControl)
	{
		_specific((BusinessDataEntity) publishControl, "UnSubscribeEvent");
	}
	public void SubscribeList(IPublishControl publishControl)
	{
		_specific((BusinessDataEntity) publishControl, "SubscribeList");
	}

	protected override BusinessDataEntity _createBde()
	{
		return new InstallationCluster_V3();
	}

	protected override BdeIterator _createIterator()
	{
		return new InstallationCluster_V3Iterator();
	}
	protected override string _getBdeName()
	{
		return "InstallationCluster_V3";
	}
	/// <summary>
	/// The key list is built on first use and cached in a static field shared by every manager
	/// instance. Nothing locks the field, but every caller builds the same string, so a concurrent
	/// first call at most rebuilds it.
	/// </summary>
	protected override string _getPrimaryKeys()
	{
		if (_primaryKeys == null)
			_primaryKeys = InstallationCluster_V3._getPrimaryKeys("");
		return _primaryKeys;
	}
}
public class InstallationCluster_V3: BusinessDataEntity
{

	/// <summary>
	/// Row 0 holds only the entity name; each later row is one item, and its row number is the
	/// index the accessors pass to the base class. Example: "priority" is row 17, so GetPriority
	/// reads index 17. Inserting, removing or reordering a row shifts every index after it and
	/// breaks each accessor that hardcodes one.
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
	/// Internal constructor with no key set, used by the manager and iterator factories to make
	/// empty entities.
	/// </summary>
	internal InstallationCluster_V3() : base(s_metaData[0][ITEM_NAME])
	{
	}

	/// <summary>
	/// The cluster code is the entity's key. Its setter is private, so the code can be set only
	/// here and cannot change after construction.
	/// </summary>
	public InstallationCluster_V3(string p_installationClusterCode) : base( s_metaData[0][ITEM_NAME])
	{
		setInstallationClusterCode (p_installationClusterCode);
	}



	/// <summary>
	/// Index 35 must match the component row in the metadata table and the case in
	/// _createComponentIterator.
	/// </summary>
	public InstallationClusterLineIterator ListInstallationClusterLine ()
	{
	 	 return (InstallationClusterLineIterator) listComponents ((int) 35);	
		
	}

	/// <summary>
	/// The new line is registered as a component before it is returned, so values set on it
	/// afterwards belong to a line this cluster already tracks.
	/// </summary>
	public InstallationClusterLine CreateInstallationClusterLine (long	p_lineNumber)
	{
		InstallationClusterLine aInstallationClusterLine = new InstallationClusterLine(p_lineNumber);
		createComponent((BusinessDataEntity)aInstallationClusterLine );
		return aInstallationClusterLine;
		
	}


	/// <summary>
	/// Creates an instance of InstallationClusterLine with primary keys being
	/// set later
	/// </summary>
	public InstallationClusterLine CreateInstallationClusterLine ()
	{
		// The line is registered with no line number. Its key has to be set before the component
		// operation is carried out.
		InstallationClusterLine aInstallationClusterLine = new InstallationClusterLine();
		createComponent((BusinessDataEntity)aInstallationClusterLine );
		return aInstallationClusterLine;
		
	}



	/// <summary>
	/// Get an instance of InstallationClusterLine to change with primary
	/// keys already set.
	/// </summary>
	
	public InstallationClusterLine ChangeInstallationClusterLine (long	p_lineNumber)
	{
		// Changes are registered by line number alone. Only the fields set on the returned line
		// are meant to be sent.
		InstallationClusterLine aInstallationClusterLine = new InstallationClusterLine(p_lineNumber);
		changeComponent((BusinessDataEntity)aInstallationClusterLine );
		return aInstallationClusterLine;
		
	}


	/// <summary>
	/// Delete an instance of InstallationClusterLine with primary
	/// keys being already set.
	/// </summary>
	public void DeleteInstallationClusterLine (long	p_lineNumber)
	{
		InstallationClusterLine aInstallationClusterLine = new InstallationClusterLine(p_lineNumber);
		deleteComponent((BusinessDataEntity)aInstallationClusterLine);
		
	}


	/// <summary>
	/// Delete an existing instance of InstallationClusterLine.
	/// </summary>
	public void DeleteInstallationClusterLine(InstallationClusterLine componentToDelete)
	{ 
		// Deletes a line object the caller already holds, for example one taken from
		// ListInstallationClusterLine.
		deleteExistingComponent ((BusinessDataEntity)componentToDelete);
			
	}


	public string GetAdditionalInformation ()
	{
		return getStringValue ((int) 1);
	}
	public void SetAdditionalInformation (string	value)
	{
		setStringValue ((int) 1, value);
	}
	public Boolean HasAdditionalInformation ()
	{
		return hasValue ((int) 1);
	}

	public void UnsetAdditionalInformation()
	{
		unsetValue((int) 1); 	 
	}
	public string GetCalendarCode ()
	{
		return getStringValue ((int) 2);
	}
	public void SetCalendarCode (string	value)
	{
		setStringValue ((int) 2, value);
	}
	public Boolean HasCalendarCode ()
	{
		return hasValue ((int) 2);
	}

	public void UnsetCalendarCode()
	{
		unsetValue((int) 2); 	 
	}
	public string GetContactPersonCode ()
	{
		return getStringValue ((int) 3);
	}
	public void SetContactPersonCode (string	value)
	{
		setStringValue ((int) 3, value);
	}
	public Boolean HasContactPersonCode ()
	{
		return hasValue ((int) 3);
	}

	public void UnsetContactPersonCode()
	{
		unsetValue((int) 3); 	 
	}
	public string GetContactPersonName ()
	{
		return getStringValue ((int) 4);
	}
	public void SetContactPersonName (string	value)
	{
		setStringValue ((int) 4, value);
	}
	public Boolean HasContactPersonName ()
	{
		return hasValue ((int) 4);
	}

	public void UnsetContactPersonName()
	{
		unsetValue((int) 4); 	 
	}
	public string GetDescription ()
	{
		return getStringValue ((int) 5);
	}
	public void SetDescription (string	value)
	{
		setStringValue ((int) 5, value);
	}
	public Boolean HasDescription ()
	{
		return hasValue ((int) 5);
	}

	public void UnsetDescription()
	{
		unsetValue((int) 5); 	 
	}
	public string GetFirstPreferredEngineerCode ()
	{
		return getStringValue ((int) 6);
	}
	public void SetFirstPreferredEngineerCode (string	value)
	{
		setStringValue ((int) 6, value);
	}
	public Boolean HasFirstPreferredEngineerCode ()
	{
		return hasValue ((int) 6);
	}

	public void UnsetFirstPreferredEngineerCode()
	{
		unsetValue((int) 6); 	 
	}
	public string GetFirstPreferredEngineerName ()
	{
		return getStringValue ((int) 7);
	}
	public void SetFirstPreferredEngineerName (string	value)
	{
		setStringValue ((int) 7, value);
	}
	public Boolean HasFirstPreferredEngineerName ()
	{
		return hasValue ((int) 7);
	}

	public void UnsetFirstPreferredEngineerName()
	{
		unsetValue((int) 7); 	 
	}
	public string GetInstallationClusterCode ()
	{
		return getStringValue ((int) 8);
	}
	/// <summary>
	/// No Has or Unset pair exists for the code, because it is only ever set through the
	/// constructor.
	/// </summary>
	void setInstallationClusterCode (string	value)
	{
		setStringValue ((int) 8, value);
	}


	public string GetInstallationClusterContractCode ()
	{
		return getStringValue ((int) 9);
	}
	public void SetInstallationClusterContractCode (string	value)
	{
		setStringValue ((int) 9, value);
	}
	public Boolean HasInstallationClusterContractCode ()
	{
		return hasValue ((int) 9);
	}

	public void UnsetInstallationClusterContractCode()
	{
		unsetValue((int) 9); 	 
	}
	public string GetInstallationClusterContractDescription ()
	{
		return getStringValue ((int) 10);
	}
	public void SetInstallationClusterContractDescription (string	value)
	{
		setStringValue ((int) 10, value);
	}
	public Boolean HasInstallationClusterContractDescription ()
	{
		return hasValue ((int) 10);
	}

	public void UnsetInstallationClusterContractDescription()
	{
		unsetValue((int) 10); 	 
	}
	/// <summary>
	/// This field is typed "date" in the metadata and uses the date accessors. The effective-from
	/// field at index 13 is typed "dateTime" and uses the dateTime accessors instead.
	/// </summary>
	public DateTime GetInstallationClusterContractEffPeriodFrom ()
	{
		return getDateValue ((int) 11);
	}
	public void SetInstallationClusterContractEffPeriodFrom (DateTime	value)
	{
		setDateValue ((int) 11, value);
	}
	public Boolean HasInstallationClusterContractEffPeriodFrom ()
	{
		return hasValue ((int) 11);
	}

	public void UnsetInstallationClusterContractEffPeriodFrom()
	{
		unsetValue((int) 11); 	 
	}
	public DateTime GetInstallationClusterContractEffPeriodTo ()
	{
		return getDateValue ((int) 12);
	}
	public void SetInstallationClusterContractEffPeriodTo (DateTime	value)
	{
		setDateValue ((int) 12, value);
	}
	public Boolean HasInstallationClusterContractEffPeriodTo ()
	{
		return hasValue ((int) 12);
	}

	public void UnsetInstallationClusterContractEffPeriodTo()
	{
		unsetValue((int) 12); 	 
	}
	/// <summary>
	/// Uses the dateTime accessors because row 13 is typed "dateTime", unlike the contract period
	/// dates at indexes 11 and 12.
	/// </summary>
	public DateTime GetInstallationClusterEffectivePeriodFrom ()
	{
		return getDateTimeValue ((int) 13);
	}
	public void SetInstallationClusterEffectivePeriodFrom (DateTime	value)
	{
		setDateTimeValue ((int) 13, value);
	}
	public Boolean HasInstallationClusterEffectivePeriodFrom ()
	{
		return hasValue ((int) 13);
	}

	public void UnsetInstallationClusterEffectivePeriodFrom()
	{
		unsetValue((int) 13); 	 
	}
	public string GetLaborRateCode ()
	{
		return getStringValue ((int) 14);
	}
	public void SetLaborRateCode (string	value)
	{
		setStringValue ((int) 14, value);
	}
	public Boolean HasLaborRateCode ()
	{
		return hasValue ((int) 14);
	}

	public void UnsetLaborRateCode()
	{
		unsetValue((int) 14); 	 
	}
	public string GetLocationAddressCode ()
	{
		return getStringValue ((int) 15);
	}
	public void SetLocationAddressCode (string	value)
	{
		setStringValue ((int) 15, value);
	}
	public Boolean HasLocationAddressCode ()
	{
		return hasValue ((int) 15);
	}

	public void UnsetLocationAddressCode()
	{
		unsetValue((int) 15); 	 
	}
	public string GetModem ()
	{
		return getStringValue ((int) 16);
	}
	public void SetModem (string	value)
	{
		setStringValue ((int) 16, value);
	}
	public Boolean HasModem ()
	{
		return hasValue ((int) 16);
	}

	public void UnsetModem()
	{
		unsetValue((int) 16); 	 
	}
	/// <summary>
	/// The metadata allows at most two digits, so valid priorities are 0 to 99 even though a byte
	/// can hold up to 255.
	/// </summary>
	public byte GetPriority ()
	{
		return getByteValue ((int) 17);
	}
	public void SetPriority (byte	value)
	{
		setByteValue ((int) 17, value);
	}
	public Boolean HasPriority ()
	{
		return hasValue ((int) 17);
	}

	public void UnsetPriority()
	{
		unsetValue((int) 17); 	 
	}
	public string GetResponsibleEngineerCode ()
	{
		return getStringValue ((int) 18);
	}
	public void SetResponsibleEngineerCode (string	value)
	{
		setStringValue ((int) 18, value);
	}
	public Boolean HasResponsibleEngineerCode ()
	{
		return hasValue ((int) 18);
	}

	public void UnsetResponsibleEngineerCode()
	{
		unsetValue((int) 18); 	 
	}
	public string GetSecondPreferredEngineerCode ()
	{
		return getStringValue ((int) 19);
	}
	public void SetSecondPreferredEngineerCode (string	value)
	{
		setStringValue ((int) 19, value);
	}
	public Boolean HasSecondPreferredEngineerCode ()
	{
		return hasValue ((int) 19);
	}

	public void UnsetSecondPreferredEngineerCode()
	{
		unsetValue((int) 19); 	 
	}
	public string GetServiceAreaCode ()
	{
		return getStringValue ((int) 20);
	}
	public void SetServiceAreaCode (string	value)
	{
		setStringValue ((int) 20, value);
	}
	public Boolean HasServiceAreaCode ()
	{
		return hasValue ((int) 20);
	}

	public void UnsetServiceAreaCode()
	{
		unsetValue((int) 20); 	 
	}
	public string GetServiceAreaDescription ()
	{
		return getStringValue ((int) 21);
	}
	public void SetServiceAreaDescription (string	value)
	{
		setStringValue ((int) 21, value);
	}
	public Boolean HasServiceAreaDescription ()
	{
		return hasValue ((int) 21);
	}

	public void UnsetServiceAreaDescription()
	{
		unsetValue((int) 21); 	 
	}
	public string GetServiceCenterCode ()
	{
		return getStringValue ((int) 22);
	}
	public void SetServiceCenterCode (string	value)
	{
		setStringValue ((int) 22, value);
	}
	public Boolean HasServiceCenterCode ()
	{
		return hasValue ((int) 22);
	}

	public void UnsetServiceCenterCode()
	{
		unsetValue((int) 22); 	 
	}
	public string GetServiceCenterDescription ()
	{
		return getStringValue ((int) 23);
	}
	public void SetServiceCenterDescription (string	value)
	{
		setStringValue ((int) 23, value);
	}
	public Boolean HasServiceCenterDescription ()
	{
		return hasValue ((int) 23);
	}

	public void UnsetServiceCenterDescription()
	{
		unsetValue((int) 23); 	 
	}
	public string GetServiceDistanceZoneCode ()
	{
		return getStringValue ((int) 24);
	}
	public void SetServiceDistanceZoneCode (string	value)
	{
		setStringValue ((int) 24, value);
	}
	public Boolean HasServiceDistanceZoneCode ()
	{
		return hasValue ((int) 24);
	}

	public void UnsetServiceDistanceZoneCode()
	{
		unsetValue((int) 24); 	 
	}
	public string GetSoldToAddressCode ()
	{
		return getStringValue ((int) 25);
	}
	public void SetSoldToAddressCode (string	value)
	{
		setStringValue ((int) 25, value);
	}
	public Boolean HasSoldToAddressCode ()
	{
		return hasValue ((int) 25);
	}

	public void UnsetSoldToAddressCode()
	{
		unsetValue((int) 25); 	 
	}
	public string GetSoldToBusinessPartnerCode ()
	{
		return getStringValue ((int) 26);
	}
	public void SetSoldToBusinessPartnerCode (string	value)
	{
		setStringValue ((int) 26, value);
	}
	public Boolean HasSoldToBusinessPartnerCode ()
	{
		return hasValue ((int) 26);
	}

	public void UnsetSoldToBusinessPartnerCode()
	{
		unsetValue((int) 26); 	 
	}
	public string GetSoldToBusinessPartnerDescription ()
	{
		return getStringValue ((int) 27);
	}
	public void SetSoldToBusinessPartnerDescription (string	value)
	{
		setStringValue ((int) 27, value);
	}
	public Boolean HasSoldToBusinessPartnerDescription ()
	{
		return hasValue ((int) 27);
	}

	public void UnsetSoldToBusinessPartnerDescription()
	{
		unsetValue((int) 27); 	 
	}
	public string GetTravelDistanceInBaseUOMUOM ()
	{
		return getStringValue ((int) 28);
	}
	public void SetTravelDistanceInBaseUOMUOM (string	value)
	{
		setStringValue ((int) 28, value);
	}
	public Boolean HasTravelDistanceInBaseUOMUOM ()
	{
		return hasValue ((int) 28);
	}

	public void UnsetTravelDistanceInBaseUOMUOM()
	{
		unsetValue((int) 28); 	 
	}
	/// <summary>
	/// Declared as decimal with 8 total digits and 2 fraction digits, which allows up to 999999.99,
	/// but it is carried as a double.
	/// </summary>
	public double GetTravelDistanceInBaseUOMValue ()
	{
		return getDoubleValue ((int) 29);
	}
	public void SetTravelDistanceInBaseUOMValue (double	value)
	{
		setDoubleValue ((int) 29, value);
	}
	public Boolean HasTravelDistanceInBaseUOMValue ()
	{
		return hasValue ((int) 29);
	}

	public void UnsetTravelDistanceInBaseUOMValue()
	{
		unsetValue((int) 29); 	 
	}
	public string GetTravelTimeDuration ()
	{
		return getStringValue ((int) 30);
	}
	public void SetTravelTimeDuration (string	value)
	{
		setStringValue ((int) 30, value);
	}
	public Boolean HasTravelTimeDuration ()
	{
		return hasValue ((int) 30);
	}

	public void UnsetTravelTimeDuration()
	{
		unsetValue((int) 30); 	 
	}
	public string GetTypeOfUsage ()
	{
		return getStringValue ((int) 31);
	}
	public void SetTypeOfUsage (string	value)
	{
		setStringValue ((int) 31, value);
	}
	public Boolean HasTypeOfUsage ()
	{
		return hasValue ((int) 31);
	}

	public void UnsetTypeOfUsage()
	{
		unsetValue((int) 31); 	 
	}
	/// <summary>
	/// Declared as decimal with 19 total digits and 4 fraction digits, but carried as a double. A
	/// double cannot represent every such value exactly, so values near full precision may lose
	/// digits.
	/// </summary>
	public double GetVisitChargeInVisitChargeCurrencyValue ()
	{
		return getDoubleValue ((int) 32);
	}
	public void SetVisitChargeInVisitChargeCurrencyValue (double	value)
	{
		setDoubleValue ((int) 32, value);
	}
	public Boolean HasVisitChargeInVisitChargeCurrencyValue ()
	{
		return hasValue ((int) 32);
	}

	public void UnsetVisitChargeInVisitChargeCurrencyValue()
	{
		unsetValue((int) 32); 	 
	}
	/// <summary>
	/// The "Vist" spelling matches the metadata item name and the field constant. The metadata row
	/// and the constant must be renamed together with these methods.
	/// </summary>
	public string GetVistChargeInVisitChargeCurrencyCurDesc ()
	{
		return getStringValue ((int) 33);
	}
	public void SetVistChargeInVisitChargeCurrencyCurDesc (string	value)
	{
		setStringValue ((int) 33, value);
	}
	public Boolean HasVistChargeInVisitChargeCurrencyCurDesc ()
	{
		return hasValue ((int) 33);
	}

	public void UnsetVistChargeInVisitChargeCurrencyCurDesc()
	{
		unsetValue((int) 33); 	 
	}
	public string GetVistChargeInVisitChargeCurrencyCurrency ()
	{
		return getStringValue ((int) 34);
	}
	public void SetVistChargeInVisitChargeCurrencyCurrency (string	value)
	{
		setStringValue ((int) 34, value);
	}
	public Boolean HasVistChargeInVisitChargeCurrencyCurrency ()
	{
		return hasValue ((int) 34);
	}

	public void UnsetVistChargeInVisitChargeCurrencyCurrency()
	{
		unsetValue((int) 34); 	 
	}
	
	/// <summary>
	/// Only index 35, the "InstallationClusterLine" component row, has an iterator. Every other
	/// index gets null, so a new component row needs its own case here.
	/// </summary>
	protected override BdeIterator _createComponentIterator(Int32 index)
	{
		switch (index)
		{
			case 35:
				return new InstallationClusterLineIterator();
			default:
				return(BdeIterator)null;
		}
	}
	
	/// <summary>
	/// Any index outside the table, whether an unknown item row or a property position beyond that
	/// row's length, yields null instead of throwing. Example: row 1 has three entries, so property
	/// index 3 on item 1 returns null.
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
	/// Builds a semicolon-terminated key list: this entity's cluster code, then the line keys
	/// prefixed with "InstallationCluster_V3.". sParentName is placed before this entity's own key,
	/// and the manager passes an empty string.
	/// </summary>
	internal static string _getPrimaryKeys(string sParentName)
	{
		string sPrimaryKeys = "";

		
		sPrimaryKeys = sPrimaryKeys + sParentName + INSTALLATIONCLUSTERCODE + ";";
		// The line keys are appended after the cluster code, so the cluster key always comes first
		// in the list.
		sPrimaryKeys = sPrimaryKeys + InstallationClusterLine._getPrimaryKeys(((string)s_metaData[0][ITEM_NAME]) + ".");
		
		return sPrimaryKeys;
	}


}
/// <summary>
/// Typed iterator over clusters. Each element is made with the internal constructor that takes no
/// key.
/// </summary>
public class InstallationCluster_V3Iterator: BdeIterator
{
	public InstallationCluster_V3Iterator () { }
	public InstallationCluster_V3 NextElement()
	{
		return (InstallationCluster_V3) _nextElement();
	}

	protected override BusinessDataEntity _createBde()
	{
		return new InstallationCluster_V3();
	}

}
