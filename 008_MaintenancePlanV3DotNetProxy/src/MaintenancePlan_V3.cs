/*
 * Defines one maintenance plan record as a business data entity whose 36 fields are held by the
 * base class and addressed by position. The static metadata table gives each position its name,
 * type and constraints, and the base reads that table through getMetaData. The typed accessor
 * methods pass the same positions to the base's storage calls. The three key fields, activity
 * template code, installation cluster code and sequence number, are assigned only in the public
 * constructor, and _getPrimaryKeys lists their qualified names for the manager. An internal
 * constructor yields an empty record for the iterator and manager to create.
 */
using System;
using GalraVio.Adapter.BdeImpl;

// This is a wrapper calls to new C# BDE components.
public class MaintenancePlan_V3 : BusinessDataEntity
{
	/// <summary>
	/// Row 0 holds only the entity name. Each later row describes one field as name, type, then
	/// zero or more constraint strings of the form facet:value. A row's position is the index that
	/// field's accessors pass to the base: activityDuration is row 1, and GetActivityDuration reads
	/// index 1. Inserting or reordering rows here therefore shifts the meaning of every accessor
	/// below. Decimal rows carry totalDigits and fractionDigits, so installationDownTimePercentage
	/// is declared with five digits, two after the point, at most 999.99.
	/// </summary>
	private static string[][] s_metaData = new string[][] {
	 new string[] { "MaintenancePlan_V3" }
,new string[] { "activityDuration", "string", "maxLength:24" }
,new string[] { "activityGroupCode", "string", "maxLength:6" }
,new string[] { "activityTemplateCode", "string", "maxLength:16" }
,new string[] { "appointmentIndicator", "string", "enumeration:", "enumeration:no", "enumeration:yes" }
,new string[] { "businessPartnerSerialNumber", "string", "maxLength:30" }
,new string[] { "checklistCode", "long", "totalDigits:3" }
,new string[] { "coverageTypeCode", "string", "maxLength:3" }
,new string[] { "description", "string", "maxLength:30" }
,new string[] { "earliestStartTime", "dateTime" }
,new string[] { "installationClusterCode", "string", "maxLength:8" }
,new string[] { "installationClusterDescription", "string", "maxLength:50" }
,new string[] { "installationDownTimePercentage", "decimal", "totalDigits:5", "fractionDigits:2" }
,new string[] { "installedItemDescription", "string", "maxLength:50" }
,new string[] { "latestFinishTime", "dateTime" }
,new string[] { "maintainedInstallationItemCode", "string", "maxLength:47" }
,new string[] { "maintainedInstallationSerialNumber", "string", "maxLength:30" }
,new string[] { "measurementTypeCode", "string", "maxLength:6" }
,new string[] { "planDependentValInDependentUOMValue", "decimal", "totalDigits:12", "fractionDigits:2" }
,new string[] { "planIndependentValInIndependentUOMValue", "decimal", "totalDigits:12", "fractionDigits:2" }
,new string[] { "plannedFinishTime", "dateTime" }
,new string[] { "plannedStartTime", "dateTime" }
,new string[] { "sequenceNumber", "long", "totalDigits:4" }
,new string[] { "serviceCenterCode", "string", "maxLength:6" }
,new string[] { "serviceCenterDescription", "string", "maxLength:30" }
,new string[] { "serviceCostItemCode", "string", "maxLength:47" }
,new string[] { "serviceOrderActivityNumber", "long", "totalDigits:3" }
,new string[] { "serviceOrderActivityStatus", "string", "enumeration:", "enumeration:canceled", "enumeration:closed", "enumeration:completed", "enumeration:costed", "enumeration:free", "enumeration:planned", "enumeration:released" }
,new string[] { "serviceOrderCode", "string", "maxLength:9" }
,new string[] { "skill1Code", "string", "maxLength:4" }
,new string[] { "skill2Code", "string", "maxLength:4" }
,new string[] { "skill3Code", "string", "maxLength:4" }
,new string[] { "soldToBusinessPartnerCode", "string", "maxLength:9" }
,new string[] { "status", "string", "enumeration:", "enumeration:final", "enumeration:free", "enumeration:released" }
,new string[] { "subContractorCode", "string", "maxLength:9" }
,new string[] { "subContractorName", "string", "maxLength:35" }
,new string[] { "travelDuration", "string", "maxLength:24" }
			};

	/// <summary>
	/// Qualified field names built as entity name, dot, field name; _ALL_ uses an asterisk in place
	/// of a field. Three of them feed _getPrimaryKeys below, so changing their text changes the key
	/// string the manager receives.
	/// </summary>
	public static string _ALL_ = "MaintenancePlan_V3.*";
	public static string ACTIVITYDURATION = "MaintenancePlan_V3.activityDuration";
	public static string ACTIVITYGROUPCODE = "MaintenancePlan_V3.activityGroupCode";
	public static string ACTIVITYTEMPLATECODE = "MaintenancePlan_V3.activityTemplateCode";
	public static string APPOINTMENTINDICATOR = "MaintenancePlan_V3.appointmentIndicator";
	public static string BUSINESSPARTNERSERIALNUMBER = "MaintenancePlan_V3.businessPartnerSerialNumber";
	public static string CHECKLISTCODE = "MaintenancePlan_V3.checklistCode";
	public static string COVERAGETYPECODE = "MaintenancePlan_V3.coverageTypeCode";
	public static string DESCRIPTION = "MaintenancePlan_V3.description";
	public static string EARLIESTSTARTTIME = "MaintenancePlan_V3.earliestStartTime";
	public static string INSTALLATIONCLUSTERCODE = "MaintenancePlan_V3.installationClusterCode";
	public static string INSTALLATIONCLUSTERDESCRIPTION = "MaintenancePlan_V3.installationClusterDescription";
	public static string INSTALLATIONDOWNTIMEPERCENTAGE = "MaintenancePlan_V3.installationDownTimePercentage";
	public static string INSTALLEDITEMDESCRIPTION = "MaintenancePlan_V3.installedItemDescription";
	public static string LATESTFINISHTIME = "MaintenancePlan_V3.latestFinishTime";
	public static string MAINTAINEDINSTALLATIONITEMCODE = "MaintenancePlan_V3.maintainedInstallationItemCode";
	public static string MAINTAINEDINSTALLATIONSERIALNUMBER = "MaintenancePlan_V3.maintainedInstallationSerialNumber";
	public static string MEASUREMENTTYPECODE = "MaintenancePlan_V3.measurementTypeCode";
	public static string PLANDEPENDENTVALINDEPENDENTUOMVALUE = "MaintenancePlan_V3.planDependentValInDependentUOMValue";
	public static string PLANINDEPENDENTVALININDEPENDENTUOMVALUE = "MaintenancePlan_V3.planIndependentValInIndependentUOMValue";
	public static string PLANNEDFINISHTIME = "MaintenancePlan_V3.plannedFinishTime";
	public static string PLANNEDSTARTTIME = "MaintenancePlan_V3.plannedStartTime";
	public static string SEQUENCENUMBER = "MaintenancePlan_V3.sequenceNumber";
	public static string SERVICECENTERCODE = "MaintenancePlan_V3.serviceCenterCode";
	public static string SERVICECENTERDESCRIPTION = "MaintenancePlan_V3.serviceCenterDescription";
	public static string SERVICECOSTITEMCODE = "MaintenancePlan_V3.serviceCostItemCode";
	public static string SERVICEORDERACTIVITYNUMBER = "MaintenancePlan_V3.serviceOrderActivityNumber";
	public static string SERVICEORDERACTIVITYSTATUS = "MaintenancePlan_V3.serviceOrderActivityStatus";
	public static string SERVICEORDERCODE = "MaintenancePlan_V3.serviceOrderCode";
	public static string SKILL1CODE = "MaintenancePlan_V3.skill1Code";
	public static string SKILL2CODE = "MaintenancePlan_V3.skill2Code";
	public static string SKILL3CODE = "MaintenancePlan_V3.skill3Code";
	public static string SOLDTOBUSINESSPARTNERCODE = "MaintenancePlan_V3.soldToBusinessPartnerCode";
	public static string STATUS = "MaintenancePlan_V3.status";
	public static string SUBCONTRACTORCODE = "MaintenancePlan_V3.subContractorCode";
	public static string SUBCONTRACTORNAME = "MaintenancePlan_V3.subContractorName";
	public static string TRAVELDURATION = "MaintenancePlan_V3.travelDuration";

	/// <summary>
	/// Builds a record with no field values, passing the entity name from row 0 to the base. Row 0
	/// has a single entry, so ITEM_NAME must index 0 or the array access throws. The iterator and
	/// manager call this constructor when they need a blank instance.
	/// </summary>
	internal MaintenancePlan_V3() :
		base(s_metaData[0][ITEM_NAME])
	{}

	/// <summary>
	/// Creates a record with its three key fields filled, as the manager's Show does before passing
	/// the record on. These keys have only private setters, so this constructor is the one place a
	/// caller can give them values.
	/// </summary>
	public MaintenancePlan_V3(string p_activityTemplateCode, string p_installationClusterCode, long p_sequenceNumber) :
		base(s_metaData[0][ITEM_NAME])
	{
		// Each key setter writes to its field's metadata index: 3, 10 and 22.
		setActivityTemplateCode(p_activityTemplateCode);
		setInstallationClusterCode(p_installationClusterCode);
		setSequenceNumber(p_sequenceNumber);
	}

/// <summary>
/// Every non-key field has the same four accessors. Get and Set call the base's typed get or set
/// method with the field's metadata index, and Has and Unset call hasValue and unsetValue with that
/// index. The typed call must match the metadata type: activityDuration is declared string with
/// maxLength 24, so it is stored as text rather than as a time span.
/// </summary>
public string GetActivityDuration() { return getStringValue(1); }

public void SetActivityDuration(string value) { setStringValue(1, value); }

public bool HasActivityDuration() { return hasValue(1); }

public void UnsetActivityDuration() { unsetValue(1); }

public string GetActivityGroupCode() { return getStringValue(2); }

public void SetActivityGroupCode(string value) { setStringValue(2, value); }

public bool HasActivityGroupCode() { return hasValue(2); }

public void UnsetActivityGroupCode() { unsetValue(2); }

public string GetActivityTemplateCode() { return getStringValue(3); }

/// <summary>
/// Private, with no Has or Unset counterpart, because this key field is assigned only in the public
/// constructor; indexes 10 and 22 follow the same pattern.
/// </summary>
private void setActivityTemplateCode(string value) { setStringValue(3, value); }

public string GetAppointmentIndicator() { return getStringValue(4); }

/// <summary>
/// The metadata row for index 4 declares the enumeration values no and yes; this method passes the
/// string straight to setStringValue.
/// </summary>
public void SetAppointmentIndicator(string value) { setStringValue(4, value); }

public bool HasAppointmentIndicator() { return hasValue(4); }

public void UnsetAppointmentIndicator() { unsetValue(4); }

public string GetBusinessPartnerSerialNumber() { return getStringValue(5); }

public void SetBusinessPartnerSerialNumber(string value) { setStringValue(5, value); }

public bool HasBusinessPartnerSerialNumber() { return hasValue(5); }

public void UnsetBusinessPartnerSerialNumber() { unsetValue(5); }

/// <summary>
/// The metadata declares checklistCode as a long with totalDigits 3, so declared values have at
/// most three digits, up to 999.
/// </summary>
public long GetChecklistCode() { return getLongValue(6); }

public void SetChecklistCode(long value) { setLongValue(6, value); }

public bool HasChecklistCode() { return hasValue(6); }

public void UnsetChecklistCode() { unsetValue(6); }

public string GetCoverageTypeCode() { return getStringValue(7); }

public void SetCoverageTypeCode(string value) { setStringValue(7, value); }

public bool HasCoverageTypeCode() { return hasValue(7); }

public void UnsetCoverageTypeCode() { unsetValue(7); }

public string GetDescription() { return getStringValue(8); }

public void SetDescription(string value) { setStringValue(8, value); }

public bool HasDescription() { return hasValue(8); }

public void UnsetDescription() { unsetValue(8); }

/// <summary>
/// Date-time fields go through getDateTimeValue and setDateTimeValue at the same index as their
/// metadata row.
/// </summary>
public DateTime GetEarliestStartTime() { return getDateTimeValue(9); }

public void SetEarliestStartTime(DateTime value) { setDateTimeValue(9, value); }

public bool HasEarliestStartTime() { return hasValue(9); }

public void UnsetEarliestStartTime() { unsetValue(9); }

public string GetInstallationClusterCode() { return getStringValue(10); }

private void setInstallationClusterCode(string value) { setStringValue(10, value); }

public string GetInstallationClusterDescription() { return getStringValue(11); }

public void SetInstallationClusterDescription(string value) { setStringValue(11, value); }

public bool HasInstallationClusterDescription() { return hasValue(11); }

public void UnsetInstallationClusterDescription() { unsetValue(11); }

/// <summary>
/// The metadata declares this field decimal, but the accessors use Double, so a value such as 12.34
/// may not be held exactly in binary. The declared facets allow five digits with two after the
/// point.
/// </summary>
public Double GetInstallationDownTimePercentage() { return getDoubleValue(12); }

public void SetInstallationDownTimePercentage(Double value) { setDoubleValue(12, value); }

public bool HasInstallationDownTimePercentage() { return hasValue(12); }

public void UnsetInstallationDownTimePercentage() { unsetValue(12); }

public string GetInstalledItemDescription() { return getStringValue(13); }

public void SetInstalledItemDescription(string value) { setStringValue(13, value); }

public bool HasInstalledItemDescription() { return hasValue(13); }

public void UnsetInstalledItemDescription() { unsetValue(13); }

public DateTime GetLatestFinishTime() { return getDateTimeValue(14); }

public void SetLatestFinishTime(DateTime value) { setDateTimeValue(14, value); }

public bool HasLatestFinishTime() { return hasValue(14); }

public void UnsetLatestFinishTime() { unsetValue(14); }

public string GetMaintainedInstallationItemCode() { return getStringValue(15); }

public void SetMaintainedInstallationItemCode(string value) { setStringValue(15, value); }

public bool HasMaintainedInstallationItemCode() { return hasValue(15); }

public void UnsetMaintainedInstallationItemCode() { unsetValue(15); }

public string GetMaintainedInstallationSerialNumber() { return getStringValue(16); }

public void SetMaintainedInstallationSerialNumber(string value) { setStringValue(16, value); }

public bool HasMaintainedInstallationSerialNumber() { return hasValue(16); }

public void UnsetMaintainedInstallationSerialNumber() { unsetValue(16); }

public string GetMeasurementTypeCode() { return getStringValue(17); }

public void SetMeasurementTypeCode(string value) { setStringValue(17, value); }

public bool HasMeasurementTypeCode() { return hasValue(17); }

public void UnsetMeasurementTypeCode() { unsetValue(17); }

/// <summary>
/// Another decimal field exposed as Double; its metadata allows twelve digits, two of them
/// fractional, up to 9999999999.99.
/// </summary>
public Double GetPlanDependentValInDependentUOMValue() { return getDoubleValue(18); }

public void SetPlanDependentValInDependentUOMValue(Double value) { setDoubleValue(18, value); }

public bool HasPlanDependentValInDependentUOMValue() { return hasValue(18); }

public void UnsetPlanDependentValInDependentUOMValue() { unsetValue(18); }

public Double GetPlanIndependentValInIndependentUOMValue() { return getDoubleValue(19); }

public void SetPlanIndependentValInIndependentUOMValue(Double value) { setDoubleValue(19, value); }

public bool HasPlanIndependentValInIndependentUOMValue() { return hasValue(19); }

public void UnsetPlanIndependentValInIndependentUOMValue() { unsetValue(19); }

public DateTime GetPlannedFinishTime() { return getDateTimeValue(20); }

public void SetPlannedFinishTime(DateTime value) { setDateTimeValue(20, value); }

public bool HasPlannedFinishTime() { return hasValue(20); }

public void UnsetPlannedFinishTime() { unsetValue(20); }

public DateTime GetPlannedStartTime() { return getDateTimeValue(21); }

public void SetPlannedStartTime(DateTime value) { setDateTimeValue(21, value); }

public bool HasPlannedStartTime() { return hasValue(21); }

public void UnsetPlannedStartTime() { unsetValue(21); }

/// <summary>
/// Sequence number is the third key field. The metadata allows four digits, up to 9999, and the
/// value is set only through the constructor.
/// </summary>
public long GetSequenceNumber() { return getLongValue(22); }

private void setSequenceNumber(long value) { setLongValue(22, value); }

public string GetServiceCenterCode() { return getStringValue(23); }

public void SetServiceCenterCode(string value) { setStringValue(23, value); }

public bool HasServiceCenterCode() { return hasValue(23); }

public void UnsetServiceCenterCode() { unsetValue(23); }

public string GetServiceCenterDescription() { return getStringValue(24); }

public void SetServiceCenterDescription(string value) { setStringValue(24, value); }

public bool HasServiceCenterDescription() { return hasValue(24); }

public void UnsetServiceCenterDescription() { unsetValue(24); }

public string GetServiceCostItemCode() { return getStringValue(25); }

public void SetServiceCostItemCode(string value) { setStringValue(25, value); }

public bool HasServiceCostItemCode() { return hasValue(25); }

public void UnsetServiceCostItemCode() { unsetValue(25); }

public long GetServiceOrderActivityNumber() { return getLongValue(26); }

public void SetServiceOrderActivityNumber(long value) { setLongValue(26, value); }

public bool HasServiceOrderActivityNumber() { return hasValue(26); }

public void UnsetServiceOrderActivityNumber() { unsetValue(26); }

public string GetServiceOrderActivityStatus() { return getStringValue(27); }

/// <summary>
/// Metadata row 27 lists the status values canceled, closed, completed, costed, free, planned and
/// released; the value is passed through as a plain string.
/// </summary>
public void SetServiceOrderActivityStatus(string value) { setStringValue(27, value); }

public bool HasServiceOrderActivityStatus() { return hasValue(27); }

public void UnsetServiceOrderActivityStatus() { unsetValue(27); }

public string GetServiceOrderCode() { return getStringValue(28); }

public void SetServiceOrderCode(string value) { setStringValue(28, value); }

public bool HasServiceOrderCode() { return hasValue(28); }

public void UnsetServiceOrderCode() { unsetValue(28); }

public string GetSkill1Code() { return getStringValue(29); }

public void SetSkill1Code(string value) { setStringValue(29, value); }

public bool HasSkill1Code() { return hasValue(29); }

public void UnsetSkill1Code() { unsetValue(29); }

public string GetSkill2Code() { return getStringValue(30); }

public void SetSkill2Code(string value) { setStringValue(30, value); }

public bool HasSkill2Code() { return hasValue(30); }

public void UnsetSkill2Code() { unsetValue(30); }

public string GetSkill3Code() { return getStringValue(31); }

public void SetSkill3Code(string value) { setStringValue(31, value); }

public bool HasSkill3Code() { return hasValue(31); }

public void UnsetSkill3Code() { unsetValue(31); }

public string GetSoldToBusinessPartnerCode() { return getStringValue(32); }

public void SetSoldToBusinessPartnerCode(string value) { setStringValue(32, value); }

public bool HasSoldToBusinessPartnerCode() { return hasValue(32); }

public void UnsetSoldToBusinessPartnerCode() { unsetValue(32); }

public string GetStatus() { return getStringValue(33); }

/// <summary>
/// Row 33 declares the status values final, free and released, a different set from
/// serviceOrderActivityStatus at index 27.
/// </summary>
public void SetStatus(string value) { setStringValue(33, value); }

public bool HasStatus() { return hasValue(33); }

public void UnsetStatus() { unsetValue(33); }

public string GetSubContractorCode() { return getStringValue(34); }

public void SetSubContractorCode(string value) { setStringValue(34, value); }

public bool HasSubContractorCode() { return hasValue(34); }

public void UnsetSubContractorCode() { unsetValue(34); }

public string GetSubContractorName() { return getStringValue(35); }

public void SetSubContractorName(string value) { setStringValue(35, value); }

public bool HasSubContractorName() { return hasValue(35); }

public void UnsetSubContractorName() { unsetValue(35); }

/// <summary>
/// Last field, index 36, matching the final metadata row; a new field would take index 37 and need
/// a row appended after it.
/// </summary>
public string GetTravelDuration() { return getStringValue(36); }

public void SetTravelDuration(string value) { setStringValue(36, value); }

public bool HasTravelDuration() { return hasValue(36); }

public void UnsetTravelDuration() { unsetValue(36); }


    /// <summary>
    /// Returns null for every index, so this entity supplies no iterator over nested components.
    /// </summary>
    protected override BdeIterator 
	_createComponentIterator(int index)
	{
	return(null);
    }

    /// <summary>
    /// Returns Meta data at the specified indexes in string format.
    /// </summary>
    /// <param name="ItemIndex">Index on Item to retrieve.</param>
    /// <param name="ProperyIndex">Index on Property to retrieve.</param>
    /// <returns>A string value of the metadata.</returns>
    protected override string 
	getMetaData(int ItemIndex, int ProperyIndex)
	{
	// An index past the end of a row, or past row 36, raises an exception that the catch turns
	// into null. For example, getMetaData(1, 2) returns maxLength:24, getMetaData(1, 3) returns
	// null because row 1 has three entries, and getMetaData(0, 0) returns the entity name.
	try { return(s_metaData[ItemIndex][ProperyIndex]); } catch(Exception) { return(null); }
    }
    
    /// <summary>
    /// Joins the qualified names of the three key fields, each preceded by sParentName and followed
    /// by a semicolon, in the order template code, cluster code, sequence number. The prefix is
    /// prepended as is, with no separator added.
    /// </summary>
    internal static string _getPrimaryKeys(string sParentName)
    {
	string str = "";
	// With the empty prefix the manager passes, the result is
	// MaintenancePlan_V3.activityTemplateCode;MaintenancePlan_V3.installationClusterCode;MaintenancePlan_V3.sequenceNumber;
	// including the trailing semicolon.
	str = str + sParentName + ACTIVITYTEMPLATECODE + (";");
	str = str + sParentName + INSTALLATIONCLUSTERCODE + (";");
	str = str + sParentName + SEQUENCENUMBER + (";");
	return str;
    }
}
