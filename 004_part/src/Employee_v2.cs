/*
 * Defines an employee record as a generic field container whose shape comes entirely from the
 * s_metaData table: row 0 gives the entity name, rows 1 to 50 describe scalar fields, and row 51
 * declares the Skill component collection. Each typed accessor forwards a fixed row number to the
 * inherited getStringValue, getDateValue, getDoubleValue, hasValue and unsetValue helpers, so the
 * number in every accessor must match the row that describes the same field. Skill children are
 * listed, created, changed and deleted through component helpers keyed by the same row 51.
 * _getPrimaryKeys and the field-name constants give the manager the key path, with employeeCode as
 * the only key field of this entity.
 */
using System;
using GalraVio.Adapter.BdeImpl;

public class Employee_v2 : BusinessDataEntity
{

	/// <summary>
	/// Each row is {name, type, facets...}, and the row position is the index the accessors pass to
	/// the base class; for example, row 13 is employeeCode, and both GetEmployeeCode and
	/// setEmployeeCode use 13. Inserting or reordering a row shifts every later index, including
	/// the Skill component at 51, so the accessors, ListSkill and _createComponentIterator would
	/// all have to be renumbered together. Facets use the text form "kind:value", such as
	/// "maxLength:35" or one "enumeration:..." entry per allowed value. Rows differ in length,
	/// which is why getMetaData guards out-of-range reads.
	/// </summary>
	private static string[][] s_metaData =  new string[][] {new String[]{"Employee_v2"},new String[]{"additionalTelephoneNumber","string", "maxLength:15"},new String[]{"address","string", "maxLength:30"},new String[]{"addressCode","string", "maxLength:9"},new String[]{"addressName","string", "maxLength:35"},new String[]{"birthDate","date"},new String[]{"cityDescription","string", "maxLength:30"},new String[]{"country","string", "maxLength:3"},new String[]{"department","string", "maxLength:6"},new String[]{"departmentDescription","string", "maxLength:30"},new String[]{"emailAddress","string", "maxLength:50"},new String[]{"employeeCalendar","string", "maxLength:15"},new String[]{"employeeCalendarDescription","string", "maxLength:30"},new String[]{"employeeCode","string", "maxLength:6", "minLength:1"},new String[]{"employeeText","string"},new String[]{"employeeType","string", "enumeration:external", "enumeration:internal"},new String[]{"familyName","string", "maxLength:35"},new String[]{"fax","string", "maxLength:15"},new String[]{"firstDateOfEmployment","date"},new String[]{"fiscalIdentification","string", "maxLength:16"},new String[]{"foreman","string", "maxLength:6", "minLength:1"},new String[]{"foremanFullName","string", "maxLength:35"},new String[]{"fullName","string", "maxLength:35"},new String[]{"gender","string", "enumeration:female", "enumeration:male", "enumeration:not.appl"},new String[]{"givenName","string", "maxLength:35"},new String[]{"hoursPerWeek","decimal", "totalDigits:5", "fractionDigits:2"},new String[]{"houseNumber","string", "maxLength:10"},new String[]{"job","string", "maxLength:3"},new String[]{"jobDescription","string", "maxLength:30"},new String[]{"language","string", "maxLength:3", "minLength:1"},new String[]{"languageDescription","string", "maxLength:30"},new String[]{"lastDateOfEmployment","date"},new String[]{"loginCode","string", "maxLength:16"},new String[]{"maritalStatus","string", "maxLength:15"},new String[]{"maxOvertimeHoursPerDay","decimal", "totalDigits:8", "fractionDigits:2"},new String[]{"middleName","string", "maxLength:35"},new String[]{"postalCode","string", "maxLength:10"},new String[]{"searchKey","string", "maxLength:16"},new String[]{"serviceArea","string", "maxLength:3"},new String[]{"serviceAreaDescription","string", "maxLength:30"},new String[]{"serviceCar","string", "maxLength:10"},new String[]{"serviceCarDescription","string", "maxLength:30"},new String[]{"serviceEmployeeCode","string", "maxLength:6", "minLength:1"},new String[]{"stateOrProvince","string", "maxLength:2"},new String[]{"streetName","string", "maxLength:30"},new String[]{"telephoneNumber","string", "maxLength:15"},new String[]{"useInPlanningIndicator","string", "enumeration:no", "enumeration:yes"},new String[]{"wageGroup","string", "maxLength:3"},new String[]{"wageGroupDescription","string", "maxLength:30"},new String[]{"workingTimeSchedule","string", "maxLength:3"},new String[]{"workingTimeScheduleDescription","string", "maxLength:30"},new String[]{"Skill","Comp"}};

	/// <summary>
	/// Unlike the per-field constants below, this one ends in an asterisk instead of a field name.
	/// </summary>
	public static string _ALL_ = "Employee_v2.*";

	/// <summary>
	/// Each constant joins the entity name and a field name with a dot; EMPLOYEECODE is the one
	/// _getPrimaryKeys concatenates into the key path.
	/// </summary>
	public static string ADDITIONALTELEPHONENUMBER = "Employee_v2.additionalTelephoneNumber";

	public static string ADDRESS = "Employee_v2.address";

	public static string ADDRESSCODE = "Employee_v2.addressCode";

	public static string ADDRESSNAME = "Employee_v2.addressName";

	public static string BIRTHDATE = "Employee_v2.birthDate";

	public static string CITYDESCRIPTION = "Employee_v2.cityDescription";

	public static string COUNTRY = "Employee_v2.country";

	public static string DEPARTMENT = "Employee_v2.department";

	public static string DEPARTMENTDESCRIPTION = "Employee_v2.departmentDescription";

	public static string EMAILADDRESS = "Employee_v2.emailAddress";

	public static string EMPLOYEECALENDAR = "Employee_v2.employeeCalendar";

	public static string EMPLOYEECALENDARDESCRIPTION = "Employee_v2.employeeCalendarDescription";

	public static string EMPLOYEECODE = "Employee_v2.employeeCode";

	public static string EMPLOYEETEXT = "Employee_v2.employeeText";

	public static string EMPLOYEETYPE = "Employee_v2.employeeType";

	public static string FAMILYNAME = "Employee_v2.familyName";

	public static string FAX = "Employee_v2.fax";

	public static string FIRSTDATEOFEMPLOYMENT = "Employee_v2.firstDateOfEmployment";

	public static string FISCALIDENTIFICATION = "Employee_v2.fiscalIdentification";

	public static string FOREMAN = "Employee_v2.foreman";

	public static string FOREMANFULLNAME = "Employee_v2.foremanFullName";

	public static string FULLNAME = "Employee_v2.fullName";

	public static string GENDER = "Employee_v2.gender";

	public static string GIVENNAME = "Employee_v2.givenName";

	public static string HOURSPERWEEK = "Employee_v2.hoursPerWeek";

	public static string HOUSENUMBER = "Employee_v2.houseNumber";

	public static string JOB = "Employee_v2.job";

	public static string JOBDESCRIPTION = "Employee_v2.jobDescription";

	public static string LANGUAGE = "Employee_v2.language";

	public static string LANGUAGEDESCRIPTION = "Employee_v2.languageDescription";

	public static string LASTDATEOFEMPLOYMENT = "Employee_v2.lastDateOfEmployment";

	public static string LOGINCODE = "Employee_v2.loginCode";

	public static string MARITALSTATUS = "Employee_v2.maritalStatus";

	public static string MAXOVERTIMEHOURSPERDAY = "Employee_v2.maxOvertimeHoursPerDay";

	public static string MIDDLENAME = "Employee_v2.middleName";

	public static string POSTALCODE = "Employee_v2.postalCode";

	public static string SEARCHKEY = "Employee_v2.searchKey";

	public static string SERVICEAREA = "Employee_v2.serviceArea";

	public static string SERVICEAREADESCRIPTION = "Employee_v2.serviceAreaDescription";

	public static string SERVICECAR = "Employee_v2.serviceCar";

	public static string SERVICECARDESCRIPTION = "Employee_v2.serviceCarDescription";

	public static string SERVICEEMPLOYEECODE = "Employee_v2.serviceEmployeeCode";

	public static string STATEORPROVINCE = "Employee_v2.stateOrProvince";

	public static string STREETNAME = "Employee_v2.streetName";

	public static string TELEPHONENUMBER = "Employee_v2.telephoneNumber";

	public static string USEINPLANNINGINDICATOR = "Employee_v2.useInPlanningIndicator";

	public static string WAGEGROUP = "Employee_v2.wageGroup";

	public static string WAGEGROUPDESCRIPTION = "Employee_v2.wageGroupDescription";

	public static string WORKINGTIMESCHEDULE = "Employee_v2.workingTimeSchedule";

	public static string WORKINGTIMESCHEDULEDESCRIPTION = "Employee_v2.workingTimeScheduleDescription";


	/// <summary>
	/// Leaves every field unset, including employeeCode; Employee_v2Manager._createBde uses this
	/// constructor to obtain blank instances. Row 0 has a single entry, so ITEM_NAME has to select
	/// index 0 there.
	/// </summary>
	internal Employee_v2() : base( s_metaData [ 0] [ ITEM_NAME] )
	{
		// do nothing
	}

	/// <summary>
	/// Builds a key-only instance; the manager's Delete(string) and Show(string) rely on this
	/// constructor to identify the employee by code alone.
	/// </summary>
	public Employee_v2(string p_employeeCode) : base(s_metaData [ 0] [ ITEM_NAME] )
	{
		// setEmployeeCode is private, so this constructor is the only place outside the base class
		// that assigns the key field.
		setEmployeeCode (  p_employeeCode ) ; 
	}



	/// <summary>
	/// The cast succeeds when the iterator comes from _createComponentIterator, which yields a
	/// SkillIterator for row 51; any other result type would raise an InvalidCastException here.
	/// </summary>
	public SkillIterator ListSkill()
	{
		return (SkillIterator) listComponents ( 51);
	}

	/// <summary>
	/// The new Skill is registered with createComponent before being returned, so the caller can
	/// keep filling in its fields on the same instance that is already attached.
	/// </summary>
	public Skill CreateSkill(string p_skill)
	{
		Skill skill = new Skill ( p_skill  )  ; 
		createComponent ( skill)  ;
		return skill;
	}

	/// <summary>
	/// Same as the keyed overload, but the Skill starts with no key value set.
	/// </summary>
	public Skill CreateSkill()
	{
		Skill skill = new Skill (   )  ; 
		createComponent ( skill)  ;
		return skill;
	}

	/// <summary>
	/// A fresh Skill built from the key is passed to changeComponent rather than looking up an
	/// existing child; only the key and whatever the caller sets afterwards are on it.
	/// </summary>
	public Skill ChangeSkill(string p_skill)
	{
		Skill skill = new Skill ( p_skill  )  ; 
		changeComponent ( skill)  ;
		return skill;
	}

	/// <summary>
	/// Identifies the child to remove by key alone, using a new Skill instance rather than one
	/// obtained from ListSkill.
	/// </summary>
	public void DeleteSkill(string p_skill)
	{
		Skill skill = new Skill ( p_skill  )  ; 
		deleteComponent ( skill)  ;
	}

	/// <summary>
	/// Unlike the keyed overload, this passes the caller's own instance to deleteExistingComponent.
	/// </summary>
	public void DeleteSkill(Skill componentToDelete)
	{
		deleteExistingComponent ( componentToDelete )  ;
	}


	/// <summary>
	/// Each scalar field has this group of four methods, all using the field's row number: Get
	/// reads, Set writes, Has reports presence, and Unset clears it. The fields below repeat the
	/// pattern with their own rows.
	/// </summary>
	public string GetAdditionalTelephoneNumber()
	{
		return getStringValue ( 1);
	}

	public void SetAdditionalTelephoneNumber(string value)
	{
		setStringValue ( 1, value);
	}

	public bool HasAdditionalTelephoneNumber()
	{
		return hasValue ( 1);
	}

	public void UnsetAdditionalTelephoneNumber()
	{
		unsetValue ( 1);
	}

	public string GetAddress()
	{
		return getStringValue ( 2);
	}

	public void SetAddress(string value)
	{
		setStringValue ( 2, value);
	}

	public bool HasAddress()
	{
		return hasValue ( 2);
	}

	public void UnsetAddress()
	{
		unsetValue ( 2);
	}

	public string GetAddressCode()
	{
		return getStringValue ( 3);
	}

	public void SetAddressCode(string value)
	{
		setStringValue ( 3, value);
	}

	public bool HasAddressCode()
	{
		return hasValue ( 3);
	}

	public void UnsetAddressCode()
	{
		unsetValue ( 3);
	}

	public string GetAddressName()
	{
		return getStringValue ( 4);
	}

	public void SetAddressName(string value)
	{
		setStringValue ( 4, value);
	}

	public bool HasAddressName()
	{
		return hasValue ( 4);
	}

	public void UnsetAddressName()
	{
		unsetValue ( 4);
	}

	/// <summary>
	/// Date fields go through getDateValue and setDateValue; their metadata rows, such as row 5,
	/// carry only the "date" type and no facets.
	/// </summary>
	public System.DateTime GetBirthDate()
	{
		return getDateValue ( 5);
	}

	public void SetBirthDate(System.DateTime value)
	{
		setDateValue ( 5, value);
	}

	public bool HasBirthDate()
	{
		return hasValue ( 5);
	}

	public void UnsetBirthDate()
	{
		unsetValue ( 5);
	}

	public string GetCityDescription()
	{
		return getStringValue ( 6);
	}

	public void SetCityDescription(string value)
	{
		setStringValue ( 6, value);
	}

	public bool HasCityDescription()
	{
		return hasValue ( 6);
	}

	public void UnsetCityDescription()
	{
		unsetValue ( 6);
	}

	public string GetCountry()
	{
		return getStringValue ( 7);
	}

	public void SetCountry(string value)
	{
		setStringValue ( 7, value);
	}

	public bool HasCountry()
	{
		return hasValue ( 7);
	}

	public void UnsetCountry()
	{
		unsetValue ( 7);
	}

	public string GetDepartment()
	{
		return getStringValue ( 8);
	}

	public void SetDepartment(string value)
	{
		setStringValue ( 8, value);
	}

	public bool HasDepartment()
	{
		return hasValue ( 8);
	}

	public void UnsetDepartment()
	{
		unsetValue ( 8);
	}

	public string GetDepartmentDescription()
	{
		return getStringValue ( 9);
	}

	public void SetDepartmentDescription(string value)
	{
		setStringValue ( 9, value);
	}

	public bool HasDepartmentDescription()
	{
		return hasValue ( 9);
	}

	public void UnsetDepartmentDescription()
	{
		unsetValue ( 9);
	}

	public string GetEmailAddress()
	{
		return getStringValue ( 10);
	}

	public void SetEmailAddress(string value)
	{
		setStringValue ( 10, value);
	}

	public bool HasEmailAddress()
	{
		return hasValue ( 10);
	}

	public void UnsetEmailAddress()
	{
		unsetValue ( 10);
	}

	public string GetEmployeeCalendar()
	{
		return getStringValue ( 11);
	}

	public void SetEmployeeCalendar(string value)
	{
		setStringValue ( 11, value);
	}

	public bool HasEmployeeCalendar()
	{
		return hasValue ( 11);
	}

	public void UnsetEmployeeCalendar()
	{
		unsetValue ( 11);
	}

	public string GetEmployeeCalendarDescription()
	{
		return getStringValue ( 12);
	}

	public void SetEmployeeCalendarDescription(string value)
	{
		setStringValue ( 12, value);
	}

	public bool HasEmployeeCalendarDescription()
	{
		return hasValue ( 12);
	}

	public void UnsetEmployeeCalendarDescription()
	{
		unsetValue ( 12);
	}

	/// <summary>
	/// The key field has no public setter, Has or Unset method; its value comes from the
	/// constructor or from the base class.
	/// </summary>
	public string GetEmployeeCode()
	{
		return getStringValue ( 13);
	}

	/// <summary>
	/// Kept private so that the key can only be fixed at construction; metadata row 13 declares
	/// between 1 and 6 characters.
	/// </summary>
	private void setEmployeeCode(string value)
	{
		setStringValue ( 13, value);
	}

	public string GetEmployeeText()
	{
		return getStringValue ( 14);
	}

	public void SetEmployeeText(string value)
	{
		setStringValue ( 14, value);
	}

	public bool HasEmployeeText()
	{
		return hasValue ( 14);
	}

	public void UnsetEmployeeText()
	{
		unsetValue ( 14);
	}

	/// <summary>
	/// Metadata row 15 lists "external" and "internal" as the allowed values; the accessor itself
	/// passes any string through.
	/// </summary>
	public string GetEmployeeType()
	{
		return getStringValue ( 15);
	}

	public void SetEmployeeType(string value)
	{
		setStringValue ( 15, value);
	}

	public bool HasEmployeeType()
	{
		return hasValue ( 15);
	}

	public void UnsetEmployeeType()
	{
		unsetValue ( 15);
	}

	public string GetFamilyName()
	{
		return getStringValue ( 16);
	}

	public void SetFamilyName(string value)
	{
		setStringValue ( 16, value);
	}

	public bool HasFamilyName()
	{
		return hasValue ( 16);
	}

	public void UnsetFamilyName()
	{
		unsetValue ( 16);
	}

	public string GetFax()
	{
		return getStringValue ( 17);
	}

	public void SetFax(string value)
	{
		setStringValue ( 17, value);
	}

	public bool HasFax()
	{
		return hasValue ( 17);
	}

	public void UnsetFax()
	{
		unsetValue ( 17);
	}

	public System.DateTime GetFirstDateOfEmployment()
	{
		return getDateValue ( 18);
	}

	public void SetFirstDateOfEmployment(System.DateTime value)
	{
		setDateValue ( 18, value);
	}

	public bool HasFirstDateOfEmployment()
	{
		return hasValue ( 18);
	}

	public void UnsetFirstDateOfEmployment()
	{
		unsetValue ( 18);
	}

	public string GetFiscalIdentification()
	{
		return getStringValue ( 19);
	}

	public void SetFiscalIdentification(string value)
	{
		setStringValue ( 19, value);
	}

	public bool HasFiscalIdentification()
	{
		return hasValue ( 19);
	}

	public void UnsetFiscalIdentification()
	{
		unsetValue ( 19);
	}

	/// <summary>
	/// Row 20 declares 1 to 6 characters, the same bounds as employeeCode in row 13.
	/// </summary>
	public string GetForeman()
	{
		return getStringValue ( 20);
	}

	public void SetForeman(string value)
	{
		setStringValue ( 20, value);
	}

	public bool HasForeman()
	{
		return hasValue ( 20);
	}

	public void UnsetForeman()
	{
		unsetValue ( 20);
	}

	public string GetForemanFullName()
	{
		return getStringValue ( 21);
	}

	public void SetForemanFullName(string value)
	{
		setStringValue ( 21, value);
	}

	public bool HasForemanFullName()
	{
		return hasValue ( 21);
	}

	public void UnsetForemanFullName()
	{
		unsetValue ( 21);
	}

	public string GetFullName()
	{
		return getStringValue ( 22);
	}

	public void SetFullName(string value)
	{
		setStringValue ( 22, value);
	}

	public bool HasFullName()
	{
		return hasValue ( 22);
	}

	public void UnsetFullName()
	{
		unsetValue ( 22);
	}

	public string GetGender()
	{
		return getStringValue ( 23);
	}

	/// <summary>
	/// Row 23 allows "female", "male" and "not.appl"; the setter forwards the string unchanged to
	/// setStringValue.
	/// </summary>
	public void SetGender(string value)
	{
		setStringValue ( 23, value);
	}

	public bool HasGender()
	{
		return hasValue ( 23);
	}

	public void UnsetGender()
	{
		unsetValue ( 23);
	}

	public string GetGivenName()
	{
		return getStringValue ( 24);
	}

	public void SetGivenName(string value)
	{
		setStringValue ( 24, value);
	}

	public bool HasGivenName()
	{
		return hasValue ( 24);
	}

	public void UnsetGivenName()
	{
		unsetValue ( 24);
	}

	/// <summary>
	/// The metadata declares a decimal with totalDigits 5 and fractionDigits 2, so the largest
	/// value it describes is 999.99. The accessor exposes it as a double, and no rounding to two
	/// places happens in this code.
	/// </summary>
	public double GetHoursPerWeek()
	{
		return getDoubleValue ( 25);
	}

	public void SetHoursPerWeek(double value)
	{
		setDoubleValue ( 25, value);
	}

	public bool HasHoursPerWeek()
	{
		return hasValue ( 25);
	}

	public void UnsetHoursPerWeek()
	{
		unsetValue ( 25);
	}

	public string GetHouseNumber()
	{
		return getStringValue ( 26);
	}

	public void SetHouseNumber(string value)
	{
		setStringValue ( 26, value);
	}

	public bool HasHouseNumber()
	{
		return hasValue ( 26);
	}

	public void UnsetHouseNumber()
	{
		unsetValue ( 26);
	}

	public string GetJob()
	{
		return getStringValue ( 27);
	}

	public void SetJob(string value)
	{
		setStringValue ( 27, value);
	}

	public bool HasJob()
	{
		return hasValue ( 27);
	}

	public void UnsetJob()
	{
		unsetValue ( 27);
	}

	public string GetJobDescription()
	{
		return getStringValue ( 28);
	}

	public void SetJobDescription(string value)
	{
		setStringValue ( 28, value);
	}

	public bool HasJobDescription()
	{
		return hasValue ( 28);
	}

	public void UnsetJobDescription()
	{
		unsetValue ( 28);
	}

	/// <summary>
	/// Row 29 is one of the few rows with a minLength facet, 1, alongside a maxLength of 3.
	/// </summary>
	public string GetLanguage()
	{
		return getStringValue ( 29);
	}

	public void SetLanguage(string value)
	{
		setStringValue ( 29, value);
	}

	public bool HasLanguage()
	{
		return hasValue ( 29);
	}

	public void UnsetLanguage()
	{
		unsetValue ( 29);
	}

	public string GetLanguageDescription()
	{
		return getStringValue ( 30);
	}

	public void SetLanguageDescription(string value)
	{
		setStringValue ( 30, value);
	}

	public bool HasLanguageDescription()
	{
		return hasValue ( 30);
	}

	public void UnsetLanguageDescription()
	{
		unsetValue ( 30);
	}

	public System.DateTime GetLastDateOfEmployment()
	{
		return getDateValue ( 31);
	}

	public void SetLastDateOfEmployment(System.DateTime value)
	{
		setDateValue ( 31, value);
	}

	public bool HasLastDateOfEmployment()
	{
		return hasValue ( 31);
	}

	public void UnsetLastDateOfEmployment()
	{
		unsetValue ( 31);
	}

	public string GetLoginCode()
	{
		return getStringValue ( 32);
	}

	public void SetLoginCode(string value)
	{
		setStringValue ( 32, value);
	}

	public bool HasLoginCode()
	{
		return hasValue ( 32);
	}

	public void UnsetLoginCode()
	{
		unsetValue ( 32);
	}

	public string GetMaritalStatus()
	{
		return getStringValue ( 33);
	}

	public void SetMaritalStatus(string value)
	{
		setStringValue ( 33, value);
	}

	public bool HasMaritalStatus()
	{
		return hasValue ( 33);
	}

	public void UnsetMaritalStatus()
	{
		unsetValue ( 33);
	}

	/// <summary>
	/// Row 34 declares totalDigits 8 and fractionDigits 2, allowing up to six integer digits, e.g.
	/// 999999.99, although the value travels as a double.
	/// </summary>
	public double GetMaxOvertimeHoursPerDay()
	{
		return getDoubleValue ( 34);
	}

	public void SetMaxOvertimeHoursPerDay(double value)
	{
		setDoubleValue ( 34, value);
	}

	public bool HasMaxOvertimeHoursPerDay()
	{
		return hasValue ( 34);
	}

	public void UnsetMaxOvertimeHoursPerDay()
	{
		unsetValue ( 34);
	}

	public string GetMiddleName()
	{
		return getStringValue ( 35);
	}

	public void SetMiddleName(string value)
	{
		setStringValue ( 35, value);
	}

	public bool HasMiddleName()
	{
		return hasValue ( 35);
	}

	public void UnsetMiddleName()
	{
		unsetValue ( 35);
	}

	public string GetPostalCode()
	{
		return getStringValue ( 36);
	}

	public void SetPostalCode(string value)
	{
		setStringValue ( 36, value);
	}

	public bool HasPostalCode()
	{
		return hasValue ( 36);
	}

	public void UnsetPostalCode()
	{
		unsetValue ( 36);
	}

	public string GetSearchKey()
	{
		return getStringValue ( 37);
	}

	public void SetSearchKey(string value)
	{
		setStringValue ( 37, value);
	}

	public bool HasSearchKey()
	{
		return hasValue ( 37);
	}

	public void UnsetSearchKey()
	{
		unsetValue ( 37);
	}

	public string GetServiceArea()
	{
		return getStringValue ( 38);
	}

	public void SetServiceArea(string value)
	{
		setStringValue ( 38, value);
	}

	public bool HasServiceArea()
	{
		return hasValue ( 38);
	}

	public void UnsetServiceArea()
	{
		unsetValue ( 38);
	}

	public string GetServiceAreaDescription()
	{
		return getStringValue ( 39);
	}

	public void SetServiceAreaDescription(string value)
	{
		setStringValue ( 39, value);
	}

	public bool HasServiceAreaDescription()
	{
		return hasValue ( 39);
	}

	public void UnsetServiceAreaDescription()
	{
		unsetValue ( 39);
	}

	public string GetServiceCar()
	{
		return getStringValue ( 40);
	}

	public void SetServiceCar(string value)
	{
		setStringValue ( 40, value);
	}

	public bool HasServiceCar()
	{
		return hasValue ( 40);
	}

	public void UnsetServiceCar()
	{
		unsetValue ( 40);
	}

	public string GetServiceCarDescription()
	{
		return getStringValue ( 41);
	}

	public void SetServiceCarDescription(string value)
	{
		setStringValue ( 41, value);
	}

	public bool HasServiceCarDescription()
	{
		return hasValue ( 41);
	}

	public void UnsetServiceCarDescription()
	{
		unsetValue ( 41);
	}

	public string GetServiceEmployeeCode()
	{
		return getStringValue ( 42);
	}

	public void SetServiceEmployeeCode(string value)
	{
		setStringValue ( 42, value);
	}

	public bool HasServiceEmployeeCode()
	{
		return hasValue ( 42);
	}

	public void UnsetServiceEmployeeCode()
	{
		unsetValue ( 42);
	}

	/// <summary>
	/// Row 43 limits this field to 2 characters, the shortest maxLength in the table.
	/// </summary>
	public string GetStateOrProvince()
	{
		return getStringValue ( 43);
	}

	public void SetStateOrProvince(string value)
	{
		setStringValue ( 43, value);
	}

	public bool HasStateOrProvince()
	{
		return hasValue ( 43);
	}

	public void UnsetStateOrProvince()
	{
		unsetValue ( 43);
	}

	public string GetStreetName()
	{
		return getStringValue ( 44);
	}

	public void SetStreetName(string value)
	{
		setStringValue ( 44, value);
	}

	public bool HasStreetName()
	{
		return hasValue ( 44);
	}

	public void UnsetStreetName()
	{
		unsetValue ( 44);
	}

	public string GetTelephoneNumber()
	{
		return getStringValue ( 45);
	}

	public void SetTelephoneNumber(string value)
	{
		setStringValue ( 45, value);
	}

	public bool HasTelephoneNumber()
	{
		return hasValue ( 45);
	}

	public void UnsetTelephoneNumber()
	{
		unsetValue ( 45);
	}

	public string GetUseInPlanningIndicator()
	{
		return getStringValue ( 46);
	}

	/// <summary>
	/// Row 46 allows only "no" and "yes"; the setter takes a string, not a bool.
	/// </summary>
	public void SetUseInPlanningIndicator(string value)
	{
		setStringValue ( 46, value);
	}

	public bool HasUseInPlanningIndicator()
	{
		return hasValue ( 46);
	}

	public void UnsetUseInPlanningIndicator()
	{
		unsetValue ( 46);
	}

	public string GetWageGroup()
	{
		return getStringValue ( 47);
	}

	public void SetWageGroup(string value)
	{
		setStringValue ( 47, value);
	}

	public bool HasWageGroup()
	{
		return hasValue ( 47);
	}

	public void UnsetWageGroup()
	{
		unsetValue ( 47);
	}

	public string GetWageGroupDescription()
	{
		return getStringValue ( 48);
	}

	public void SetWageGroupDescription(string value)
	{
		setStringValue ( 48, value);
	}

	public bool HasWageGroupDescription()
	{
		return hasValue ( 48);
	}

	public void UnsetWageGroupDescription()
	{
		unsetValue ( 48);
	}

	public string GetWorkingTimeSchedule()
	{
		return getStringValue ( 49);
	}

	public void SetWorkingTimeSchedule(string value)
	{
		setStringValue ( 49, value);
	}

	public bool HasWorkingTimeSchedule()
	{
		return hasValue ( 49);
	}

	public void UnsetWorkingTimeSchedule()
	{
		unsetValue ( 49);
	}

	/// <summary>
	/// Row 50 is the last scalar field; the next index, 51, belongs to the Skill collection, not to
	/// a value.
	/// </summary>
	public string GetWorkingTimeScheduleDescription()
	{
		return getStringValue ( 50);
	}

	public void SetWorkingTimeScheduleDescription(string value)
	{
		setStringValue ( 50, value);
	}

	public bool HasWorkingTimeScheduleDescription()
	{
		return hasValue ( 50);
	}

	public void UnsetWorkingTimeScheduleDescription()
	{
		unsetValue ( 50);
	}


	/// <summary>
	/// Factory the base class calls for a component row; only row 51, matching the "Skill","Comp"
	/// metadata row, has an iterator type.
	/// </summary>
	protected override BdeIterator _createComponentIterator(int index)
	{
		switch (index)
		{
			case 51:
				return new SkillIterator();
		}
		// Any other index, including scalar rows 1 to 50, yields null.
		return null;
	}


	/// <summary>
	/// Returns null instead of throwing for any row or position outside the table, so callers can
	/// probe facets until they get null. For example, getMetaData(1, 2) returns "maxLength:15",
	/// while getMetaData(1, 3) or getMetaData(52, 0) falls into the catch.
	/// </summary>
	protected override String getMetaData( int ItemIndex, int ProperyIndex)
	{
		try
		{
			return s_metaData [ ItemIndex] [ ProperyIndex];
		}
		catch ( Exception)
		{
			return null;
		}

	}

	/// <summary>
	/// Builds a semicolon-terminated list of key paths, starting with this entity's own key and
	/// followed by the Skill keys.
	/// </summary>
	internal static String _getPrimaryKeys(String sParentName)
	{
		String primKeyStr = "";

		// With sParentName "", this adds "Employee_v2.employeeCode;", because EMPLOYEECODE already
		// carries the entity prefix.
		primKeyStr += sParentName + EMPLOYEECODE + ";";
		// The Skill keys are prefixed with "Employee_v2." built from metadata row 0, not with
		// sParentName, so the prefix passed in affects only the line above.
		primKeyStr += Skill._getPrimaryKeys ( s_metaData [ 0 ]  [ ITEM_NAME] + ".");
		return primKeyStr;
	}	

}
