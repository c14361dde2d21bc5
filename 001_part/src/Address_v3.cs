/*
 * Defines an address business entity as a fixed table of 32 typed fields, plus a manager that runs
 * operations on it and an iterator that walks the results. Every accessor reaches its value
 * through an integer slot number that is also that field's row in the static metadata table. The
 * base class calls getMetaData to read field names, types and length limits by slot. The manager
 * builds entities and iterators through its overrides, and identifies a record only by its
 * addressCode. The iterator casts each element back to Address_v3.
 */
using System;
using GalraVio.Adapter.BdeImpl;
using GalraVio.Adapter.Bde;



/// <summary>
/// Row n of s_metaData describes the value held in slot n, so a field's accessors, its constant and
/// its metadata row must all use the same position.
/// </summary>
public class Address_v3 : BusinessDataEntity
{
	/// <summary>
	/// Row 0 holds only the entity name; rows 1 to 32 hold field name, type and, for strings, a
	/// "maxLength:n" limit. Row 21 (lastChangeDate) has no third entry, so a length lookup on it
	/// finds nothing. Adding a field means adding a row here, a constant, and accessors that use
	/// the new row number, and resizing the array from 33.
	/// </summary>
	private static string[][] s_metaData = new string[33][] {
		new string[1] {
				"Address_v3"
		},
		new string[3] {
				"GEOCode"	,
				"string"	,
				"maxLength:10"
		},
		new string[3] {
				"POBoxNumber"	,
				"string"	,
				"maxLength:10"
		},
		new string[3] {
				"additionalAddress"	,
				"string"	,
				"maxLength:30"
		},
		new string[3] {
				"additionalCity"	,
				"string"	,
				"maxLength:30"
		},
		new string[3] {
				"additionalName"	,
				"string"	,
				"maxLength:30"
		},
		new string[3] {
				"addressCode"	,
				"string"	,
				"maxLength:9"
		},
		new string[3] {
				"addressLine01"	,
				"string"	,
				"maxLength:100"
		},
		new string[3] {
				"addressLine02"	,
				"string"	,
				"maxLength:100"
		},
		new string[3] {
				"addressLine03"	,
				"string"	,
				"maxLength:100"
		},
		new string[3] {
				"addressLine04"	,
				"string"	,
				"maxLength:100"
		},
		new string[3] {
				"addressLine05"	,
				"string"	,
				"maxLength:100"
		},
		new string[3] {
				"addressLine06"	,
				"string"	,
				"maxLength:100"
		},
		new string[3] {
				"city"	,
				"string"	,
				"maxLength:8"
		},
		new string[3] {
				"cityDescription"	,
				"string"	,
				"maxLength:30"
		},
		new string[3] {
				"country"	,
				"string"	,
				"maxLength:3"
		},
		new string[3] {
				"countryDescription"	,
				"string"	,
				"maxLength:30"
		},
		new string[3] {
				"emailAddress"	,
				"string"	,
				"maxLength:50"
		},
		new string[3] {
				"faxNumber"	,
				"string"	,
				"maxLength:32"
		},
		new string[3] {
				"houseNumber"	,
				"string"	,
				"maxLength:10"
		},
		new string[3] {
				"internetAddress"	,
				"string"	,
				"maxLength:50"
		},
		new string[2] {
				"lastChangeDate"	,
				"dateTime"
		},
		new string[3] {
				"name"	,
				"string"	,
				"maxLength:35"
		},
		new string[3] {
				"postalCode"	,
				"string"	,
				"maxLength:10"
		},
		new string[3] {
				"route"	,
				"string"	,
				"maxLength:5"
		},
		new string[3] {
				"searchKey"	,
				"string"	,
				"maxLength:16"
		},
		new string[3] {
				"stateOrProvince"	,
				"string"	,
				"maxLength:2"
		},
		new string[3] {
				"stateOrProvinceDescription"	,
				"string"	,
				"maxLength:30"
		},
		new string[3] {
				"streetName"	,
				"string"	,
				"maxLength:30"
		},
		new string[3] {
				"telephone"	,
				"string"	,
				"maxLength:32"
		},
		new string[3] {
				"telex"	,
				"string"	,
				"maxLength:15"
		},
		new string[3] {
				"timeZone"	,
				"string"	,
				"maxLength:50"
		},
		new string[3] {
				"timeZoneDescription"	,
				"string"	,
				"maxLength:30"
		}
	};

	/// <summary>
	/// Wildcard form of the qualified names below, naming every field of the entity at once.
	/// </summary>
	public static string _ALL_ = "Address_v3.*";

	/// <summary>
	/// Each constant is the entity name, a dot and the exact field name from s_metaData, so
	/// renaming a field there without changing its constant would make the two disagree.
	/// </summary>
	public static string GEOCODE = "Address_v3.GEOCode";

	public static string POBOXNUMBER = "Address_v3.POBoxNumber";

	public static string ADDITIONALADDRESS = "Address_v3.additionalAddress";

	public static string ADDITIONALCITY = "Address_v3.additionalCity";

	public static string ADDITIONALNAME = "Address_v3.additionalName";

	public static string ADDRESSCODE = "Address_v3.addressCode";

	public static string ADDRESSLINE01 = "Address_v3.addressLine01";

	public static string ADDRESSLINE02 = "Address_v3.addressLine02";

	public static string ADDRESSLINE03 = "Address_v3.addressLine03";

	public static string ADDRESSLINE04 = "Address_v3.addressLine04";

	public static string ADDRESSLINE05 = "Address_v3.addressLine05";

	public static string ADDRESSLINE06 = "Address_v3.addressLine06";

	public static string CITY = "Address_v3.city";

	public static string CITYDESCRIPTION = "Address_v3.cityDescription";

	public static string COUNTRY = "Address_v3.country";

	public static string COUNTRYDESCRIPTION = "Address_v3.countryDescription";

	public static string EMAILADDRESS = "Address_v3.emailAddress";

	public static string FAXNUMBER = "Address_v3.faxNumber";

	public static string HOUSENUMBER = "Address_v3.houseNumber";

	public static string INTERNETADDRESS = "Address_v3.internetAddress";

	public static string LASTCHANGEDATE = "Address_v3.lastChangeDate";

	public static string NAME = "Address_v3.name";

	public static string POSTALCODE = "Address_v3.postalCode";

	public static string ROUTE = "Address_v3.route";

	public static string SEARCHKEY = "Address_v3.searchKey";

	public static string STATEORPROVINCE = "Address_v3.stateOrProvince";

	public static string STATEORPROVINCEDESCRIPTION = "Address_v3.stateOrProvinceDescription";

	public static string STREETNAME = "Address_v3.streetName";

	public static string TELEPHONE = "Address_v3.telephone";

	public static string TELEX = "Address_v3.telex";

	public static string TIMEZONE = "Address_v3.timeZone";

	public static string TIMEZONEDESCRIPTION = "Address_v3.timeZoneDescription";

	/// <summary>
	/// Builds an entity with no key set, for the manager and iterator to fill in. Row 0 has a
	/// single element, so this constructor works only while the inherited ITEM_NAME index is 0; any
	/// other value throws here.
	/// </summary>
	internal Address_v3()
		: base(s_metaData[0][ITEM_NAME])
	{
	}

	/// <summary>
	/// Only public constructor, because addressCode has no public setter; the key is fixed when the
	/// object is built.
	/// </summary>
	public Address_v3(string p_addressCode)
		: base(s_metaData[0][ITEM_NAME])
	{
		setAddressCode(p_addressCode);
	}

	/// <summary>
	/// Slot 1 matches row 1 of s_metaData ("GEOCode"); every accessor pair below follows this same
	/// slot-equals-row rule up to slot 32.
	/// </summary>
	public string GetGEOCode()
	{
		return getStringValue(1);
	}

	public void SetGEOCode(string value)
	{
		setStringValue(1, value);
	}

	/// <summary>
	/// Has reports whether the slot holds a value, which Get alone cannot show for a field that was
	/// never set.
	/// </summary>
	public bool HasGEOCode()
	{
		return hasValue(1);
	}

	/// <summary>
	/// Unset clears the slot, which is not the same as setting an empty string, since Set would
	/// store a value in it.
	/// </summary>
	public void UnsetGEOCode()
	{
		unsetValue(1);
	}

	public string GetPOBoxNumber()
	{
		return getStringValue(2);
	}

	public void SetPOBoxNumber(string value)
	{
		setStringValue(2, value);
	}

	public bool HasPOBoxNumber()
	{
		return hasValue(2);
	}

	public void UnsetPOBoxNumber()
	{
		unsetValue(2);
	}

	public string GetAdditionalAddress()
	{
		return getStringValue(3);
	}

	public void SetAdditionalAddress(string value)
	{
		setStringValue(3, value);
	}

	public bool HasAdditionalAddress()
	{
		return hasValue(3);
	}

	public void UnsetAdditionalAddress()
	{
		unsetValue(3);
	}

	public string GetAdditionalCity()
	{
		return getStringValue(4);
	}

	public void SetAdditionalCity(string value)
	{
		setStringValue(4, value);
	}

	public bool HasAdditionalCity()
	{
		return hasValue(4);
	}

	public void UnsetAdditionalCity()
	{
		unsetValue(4);
	}

	public string GetAdditionalName()
	{
		return getStringValue(5);
	}

	public void SetAdditionalName(string value)
	{
		setStringValue(5, value);
	}

	public bool HasAdditionalName()
	{
		return hasValue(5);
	}

	public void UnsetAdditionalName()
	{
		unsetValue(5);
	}

	/// <summary>
	/// addressCode (slot 6) has no Has or Unset pair, unlike the other fields, because it is the
	/// key that every keyed operation needs.
	/// </summary>
	public string GetAddressCode()
	{
		return getStringValue(6);
	}

	/// <summary>
	/// Private so the key can be set only by the keyed constructor.
	/// </summary>
	private void setAddressCode(string value)
	{
		setStringValue(6, value);
	}

	public string GetAddressLine01()
	{
		return getStringValue(7);
	}

	public void SetAddressLine01(string value)
	{
		setStringValue(7, value);
	}

	public bool HasAddressLine01()
	{
		return hasValue(7);
	}

	public void UnsetAddressLine01()
	{
		unsetValue(7);
	}

	public string GetAddressLine02()
	{
		return getStringValue(8);
	}

	public void SetAddressLine02(string value)
	{
		setStringValue(8, value);
	}

	public bool HasAddressLine02()
	{
		return hasValue(8);
	}

	public void UnsetAddressLine02()
	{
		unsetValue(8);
	}

	public string GetAddressLine03()
	{
		return getStringValue(9);
	}

	public void SetAddressLine03(string value)
	{
		setStringValue(9, value);
	}

	public bool HasAddressLine03()
	{
		return hasValue(9);
	}

	public void UnsetAddressLine03()
	{
		unsetValue(9);
	}

	public string GetAddressLine04()
	{
		return getStringValue(10);
	}

	public void SetAddressLine04(string value)
	{
		setStringValue(10, value);
	}

	public bool HasAddressLine04()
	{
		return hasValue(10);
	}

	public void UnsetAddressLine04()
	{
		unsetValue(10);
	}

	public string GetAddressLine05()
	{
		return getStringValue(11);
	}

	public void SetAddressLine05(string value)
	{
		setStringValue(11, value);
	}

	public bool HasAddressLine05()
	{
		return hasValue(11);
	}

	public void UnsetAddressLine05()
	{
		unsetValue(11);
	}

	public string GetAddressLine06()
	{
		return getStringValue(12);
	}

	public void SetAddressLine06(string value)
	{
		setStringValue(12, value);
	}

	public bool HasAddressLine06()
	{
		return hasValue(12);
	}

	public void UnsetAddressLine06()
	{
		unsetValue(12);
	}

	public string GetCity()
	{
		return getStringValue(13);
	}

	public void SetCity(string value)
	{
		setStringValue(13, value);
	}

	public bool HasCity()
	{
		return hasValue(13);
	}

	public void UnsetCity()
	{
		unsetValue(13);
	}

	public string GetCityDescription()
	{
		return getStringValue(14);
	}

	public void SetCityDescription(string value)
	{
		setStringValue(14, value);
	}

	public bool HasCityDescription()
	{
		return hasValue(14);
	}

	public void UnsetCityDescription()
	{
		unsetValue(14);
	}

	public string GetCountry()
	{
		return getStringValue(15);
	}

	public void SetCountry(string value)
	{
		setStringValue(15, value);
	}

	public bool HasCountry()
	{
		return hasValue(15);
	}

	public void UnsetCountry()
	{
		unsetValue(15);
	}

	public string GetCountryDescription()
	{
		return getStringValue(16);
	}

	public void SetCountryDescription(string value)
	{
		setStringValue(16, value);
	}

	public bool HasCountryDescription()
	{
		return hasValue(16);
	}

	public void UnsetCountryDescription()
	{
		unsetValue(16);
	}

	public string GetEmailAddress()
	{
		return getStringValue(17);
	}

	public void SetEmailAddress(string value)
	{
		setStringValue(17, value);
	}

	public bool HasEmailAddress()
	{
		return hasValue(17);
	}

	public void UnsetEmailAddress()
	{
		unsetValue(17);
	}

	public string GetFaxNumber()
	{
		return getStringValue(18);
	}

	public void SetFaxNumber(string value)
	{
		setStringValue(18, value);
	}

	public bool HasFaxNumber()
	{
		return hasValue(18);
	}

	public void UnsetFaxNumber()
	{
		unsetValue(18);
	}

	public string GetHouseNumber()
	{
		return getStringValue(19);
	}

	public void SetHouseNumber(string value)
	{
		setStringValue(19, value);
	}

	public bool HasHouseNumber()
	{
		return hasValue(19);
	}

	public void UnsetHouseNumber()
	{
		unsetValue(19);
	}

	public string GetInternetAddress()
	{
		return getStringValue(20);
	}

	public void SetInternetAddress(string value)
	{
		setStringValue(20, value);
	}

	public bool HasInternetAddress()
	{
		return hasValue(20);
	}

	public void UnsetInternetAddress()
	{
		unsetValue(20);
	}

	/// <summary>
	/// The only non-string field: slot 6 aside, it uses the DateTime accessors, and row 21 declares
	/// type "dateTime" with no length limit.
	/// </summary>
	public DateTime GetLastChangeDate()
	{
		return getDateTimeValue(21);
	}

	public void SetLastChangeDate(DateTime value)
	{
		setDateTimeValue(21, value);
	}

	public bool HasLastChangeDate()
	{
		return hasValue(21);
	}

	public void UnsetLastChangeDate()
	{
		unsetValue(21);
	}

	public string GetName()
	{
		return getStringValue(22);
	}

	public void SetName(string value)
	{
		setStringValue(22, value);
	}

	public bool HasName()
	{
		return hasValue(22);
	}

	public void UnsetName()
	{
		unsetValue(22);
	}

	public string GetPostalCode()
	{
		return getStringValue(23);
	}

	public void SetPostalCode(string value)
	{
		setStringValue(23, value);
	}

	public bool HasPostalCode()
	{
		return hasValue(23);
	}

	public void UnsetPostalCode()
	{
		unsetValue(23);
	}

	public string GetRoute()
	{
		return getStringValue(24);
	}

	public void SetRoute(string value)
	{
		setStringValue(24, value);
	}

	public bool HasRoute()
	{
		return hasValue(24);
	}

	public void UnsetRoute()
	{
		unsetValue(24);
	}

	public string GetSearchKey()
	{
		return getStringValue(25);
	}

	public void SetSearchKey(string value)
	{
		setStringValue(25, value);
	}

	public bool HasSearchKey()
	{
		return hasValue(25);
	}

	public void UnsetSearchKey()
	{
		unsetValue(25);
	}

	public string GetStateOrProvince()
	{
		return getStringValue(26);
	}

	public void SetStateOrProvince(string value)
	{
		setStringValue(26, value);
	}

	public bool HasStateOrProvince()
	{
		return hasValue(26);
	}

	public void UnsetStateOrProvince()
	{
		unsetValue(26);
	}

	public string GetStateOrProvinceDescription()
	{
		return getStringValue(27);
	}

	public void SetStateOrProvinceDescription(string value)
	{
		setStringValue(27, value);
	}

	public bool HasStateOrProvinceDescription()
	{
		return hasValue(27);
	}

	public void UnsetStateOrProvinceDescription()
	{
		unsetValue(27);
	}

	public string GetStreetName()
	{
		return getStringValue(28);
	}

	public void SetStreetName(string value)
	{
		setStringValue(28, value);
	}

	public bool HasStreetName()
	{
		return hasValue(28);
	}

	public void UnsetStreetName()
	{
		unsetValue(28);
	}

	public string GetTelephone()
	{
		return getStringValue(29);
	}

	public void SetTelephone(string value)
	{
		setStringValue(29, value);
	}

	public bool HasTelephone()
	{
		return hasValue(29);
	}

	public void UnsetTelephone()
	{
		unsetValue(29);
	}

	public string GetTelex()
	{
		return getStringValue(30);
	}

	public void SetTelex(string value)
	{
		setStringValue(30, value);
	}

	public bool HasTelex()
	{
		return hasValue(30);
	}

	public void UnsetTelex()
	{
		unsetValue(30);
	}

	public string GetTimeZone()
	{
		return getStringValue(31);
	}

	public void SetTimeZone(string value)
	{
		setStringValue(31, value);
	}

	public bool HasTimeZone()
	{
		return hasValue(31);
	}

	public void UnsetTimeZone()
	{
		unsetValue(31);
	}

	/// <summary>
	/// Slot 32 is the last row; the metadata array length of 33 must stay one more than the highest
	/// slot used.
	/// </summary>
	public string GetTimeZoneDescription()
	{
		return getStringValue(32);
	}

	public void SetTimeZoneDescription(string value)
	{
		setStringValue(32, value);
	}

	public bool HasTimeZoneDescription()
	{
		return hasValue(32);
	}

	public void UnsetTimeZoneDescription()
	{
		unsetValue(32);
	}

	/// <summary>
	/// Returns null for every index; this entity declares no nested component lists in its
	/// metadata.
	/// </summary>
	protected override BdeIterator _createComponentIterator(int index)
	{
		return null;
	}

	/// <summary>
	/// Called with a slot number and a position within its row: 0 for the name, 1 for the type, 2
	/// for the length limit.
	/// </summary>
	protected override string getMetaData(int ItemIndex, int ProperyIndex)
	{
		try
		{
			// Example: (13, 2) gives "maxLength:8" for city, and (0, 0) gives "Address_v3".
			return s_metaData[ItemIndex][ProperyIndex];
		}
		catch (Exception)
		{
			// An out-of-range row or position, such as (21, 2) or (33, 0), throws inside the try
			// and comes back as null, so callers must treat null as "no such metadata".
			return null;
		}
	}

	/// <summary>
	/// Joins the prefix, the qualified key name and a ";" with no separator added. With "" this
	/// gives "Address_v3.addressCode;". With "Parent." it gives "Parent.Address_v3.addressCode;",
	/// so any prefix must carry its own trailing dot.
	/// </summary>
	internal static string _getPrimaryKeys(string sParentName)
	{
		return sParentName + ADDRESSCODE + ";";
	}
}
/// <summary>
/// Thin typed front over BdeManager. Each public method passes an Address_v3 to a base operation,
/// and the overrides tell the base which entity and iterator types to build.
/// </summary>
public class Address_v3Manager : BdeManager
{
	/// <summary>
	/// Static, so every manager instance shares one cached key string once it is first computed.
	/// </summary>
	private static string _primaryKeys;

	public Address_v3Manager()
	{
	}

	public void Change(Address_v3 p_bde)
	{
		change(p_bde);
	}

	public void Create(Address_v3 p_bde)
	{
		create(p_bde);
	}

	/// <summary>
	/// Operations with no dedicated base method go through _specific with an operation name string;
	/// these names must match what the base accepts.
	/// </summary>
	public void CreateRef(Address_v3 p_bde)
	{
		_specific(p_bde, "CreateRef");
	}

	public void Delete(Address_v3 p_bde)
	{
		_delete(p_bde);
	}

	/// <summary>
	/// Deletes by key alone, using an entity whose only set field is addressCode.
	/// </summary>
	public void Delete(string p_addressCode)
	{
		_delete(new Address_v3(p_addressCode));
	}

	public void DeleteRef(Address_v3 p_bde)
	{
		_specific(p_bde, "DeleteRef");
	}

	/// <summary>
	/// Passes -1 in place of a caller-supplied maximum. The cast throws InvalidCastException if the
	/// base returns an iterator of a different type.
	/// </summary>
	public Address_v3Iterator List()
	{
		return (Address_v3Iterator)list(-1);
	}

	/// <summary>
	/// maxNrOfObjects is forwarded unchanged; no range check is made here.
	/// </summary>
	public Address_v3Iterator List(int maxNrOfObjects)
	{
		return (Address_v3Iterator)list(maxNrOfObjects);
	}

	/// <summary>
	/// Sends a key-only probe entity and casts the result back. A result that is not an Address_v3
	/// would throw InvalidCastException here.
	/// </summary>
	public Address_v3 Show(string p_addressCode)
	{
		return (Address_v3)show(new Address_v3(p_addressCode));
	}

	/// <summary>
	/// The publish control is cast to BusinessDataEntity, so an object that implements
	/// IPublishControl without deriving from BusinessDataEntity throws InvalidCastException. The
	/// same applies to the two methods below.
	/// </summary>
	public void SubscribeEvent(IPublishControl publishControl)
	{
		_specific((BusinessDataEntity)publishControl, "SubscribeEvent");
	}

	public void UnSubscribeEvent(IPublishControl publishControl)
	{
		_specific((BusinessDataEntity)publishControl, "UnSubscribeEvent");
	}

	public void SubscribeList(IPublishControl publishControl)
	{
		_specific((BusinessDataEntity)publishControl, "SubscribeList");
	}

	/// <summary>
	/// Uses the internal keyless constructor; the base fills in the values.
	/// </summary>
	protected override BusinessDataEntity _createBde()
	{
		return new Address_v3();
	}

	protected override BdeIterator _createIterator()
	{
		return new Address_v3Iterator();
	}

	/// <summary>
	/// Must stay equal to s_metaData[0][0] and to the constant prefixes, or the manager and the
	/// entity would name different items.
	/// </summary>
	protected override string _getBdeName()
	{
		return "Address_v3";
	}

	/// <summary>
	/// Computed on first call with an empty prefix, giving "Address_v3.addressCode;", then reused.
	/// Computing it twice gives the same string, so a repeated first call does no harm.
	/// </summary>
	protected override string _getPrimaryKeys()
	{
		if (_primaryKeys == null)
		{
			_primaryKeys = Address_v3._getPrimaryKeys("");
		}
		return _primaryKeys;
	}
}
/// <summary>
/// Typed wrapper over BdeIterator; its _createBde override supplies the empty entity that each
/// element is built into.
/// </summary>
public class Address_v3Iterator : BdeIterator
{
	public Address_v3Iterator()
	{
	}

	/// <summary>
	/// Casts the base element to Address_v3; the casts in the manager's List methods depend on this
	/// type being the one the manager creates.
	/// </summary>
	public Address_v3 NextElement()
	{
		return (Address_v3)_nextElement();
	}

	/// <summary>
	/// Returns a keyless entity through the internal constructor, the same way the manager's
	/// override does.
	/// </summary>
	protected override BusinessDataEntity _createBde()
	{
		return new Address_v3();
	}
}
