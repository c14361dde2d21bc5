/*
 * Models a service contract entity with ten scalar fields and a ContractVersion child collection,
 * all described by the static s_metaData table. Row indexes 1 to 11 of that table are the numbers
 * each accessor passes to the base class. Every field except the contract code has Get, Set, Has
 * and Unset methods over string or date storage, and the code is set only by the public
 * constructor. Child versions are listed through the iterator built in _createComponentIterator
 * and are managed by key-based create, change and delete calls. _getPrimaryKeys joins this
 * entity's key path with the paths that ContractVersion returns.
 */
using System;
using GalraVio.Adapter.BdeImpl;

/** \file
This file is a part of business data object model SDK - C# language reference
implementation produced by code generation engine.
*/

public class ServiceContract_V3 : BusinessDataEntity {
	/// <summary>
	/// Row order fixes the indexes used below: the ten scalar fields take rows 1 to 10 and the
	/// ContractVersion component takes row 11. The third and later entries record constraints such
	/// as maxLength or the permitted enumeration values.
	/// </summary>
	private static String[][] s_metaData = {
	     new String[] {"ServiceContract_V3"},
	     new String[] {"contractSalesCurrency", "string", "maxLength:3"},
	     new String[] {"contractSalesCurrencyDesc", "string", "maxLength:30"},
	     new String[] {"contractTypeCode", "string", "maxLength:3"},
	     new String[] {"contractTypeDescription", "string", "maxLength:30"},
	     new String[] {"description", "string", "maxLength:30"},
	     new String[] {"serviceContractCode", "string", "maxLength:9"},
	     new String[] {"serviceContractEffectivePeriodFrom", "date"},
	     new String[] {"serviceContractEffectivePeriodTo", "date"},
	     new String[] {"serviceContractStatus", "string", "enumeration:", "enumeration:active", "enumeration:canceled", "enumeration:closed", "enumeration:expired", "enumeration:free"},
	     new String[] {"soldToBusinessPartnerCode", "string", "maxLength:9"},
	     new String[] {"ContractVersion", "Comp"}
	};

	/// <summary>
	/// ContractVersion-style iterators rely on a constructor like this one; an entity built with it
	/// has no service contract code.
	/// </summary>
	internal ServiceContract_V3() : base( s_metaData[ 0][ ITEM_NAME  ] ) {}

	
	/// \name Construction and generic
	/// \{

	
	public ServiceContract_V3(String p_serviceContractCode) : 
		base( s_metaData[ 0][ ITEM_NAME  ] ) {
		// The contract code is the key and can only be set here, since its setter is private.
		setServiceContractCode( p_serviceContractCode );
	}

	/// \}

	/// @cond INTERNAL
	public static string _ALL_ = "ServiceContract_V3.*";
	public static string CONTRACTSALESCURRENCY = "ServiceContract_V3.contractSalesCurrency";
	/// @endcond

	/// @cond INTERNAL
	public static string CONTRACTSALESCURRENCYDESC = "ServiceContract_V3.contractSalesCurrencyDesc";
	/// @endcond

	/// @cond INTERNAL
	public static string CONTRACTTYPECODE = "ServiceContract_V3.contractTypeCode";
	/// @endcond

	/// @cond INTERNAL
	public static string CONTRACTTYPEDESCRIPTION = "ServiceContract_V3.contractTypeDescription";
	/// @endcond

	/// @cond INTERNAL
	public static string DESCRIPTION = "ServiceContract_V3.description";
	/// @endcond

	/// @cond INTERNAL
	public static string SERVICECONTRACTCODE = "ServiceContract_V3.serviceContractCode";
	/// @endcond

	/// @cond INTERNAL
	public static string SERVICECONTRACTEFFECTIVEPERIODFROM = "ServiceContract_V3.serviceContractEffectivePeriodFrom";
	/// @endcond

	/// @cond INTERNAL
	public static string SERVICECONTRACTEFFECTIVEPERIODTO = "ServiceContract_V3.serviceContractEffectivePeriodTo";
	/// @endcond

	/// @cond INTERNAL
	public static string SERVICECONTRACTSTATUS = "ServiceContract_V3.serviceContractStatus";
	/// @endcond

	/// @cond INTERNAL
	public static string SOLDTOBUSINESSPARTNERCODE = "ServiceContract_V3.soldToBusinessPartnerCode";
	/// @endcond
	
	/// \name Property: contractSalesCurrency
	/// \{
	public String GetContractSalesCurrency() {
		// Index 1 is the contractSalesCurrency row; every getter in this class must keep its index
		// in step with s_metaData.
		return getStringValue( 1);
	}

	public void SetContractSalesCurrency(String value) {
		setStringValue(1 , value);
	}

	public Boolean HasContractSalesCurrency() {
		return hasValue( 1);
	}

	public void UnsetContractSalesCurrency() {
		unsetValue( 1 );
	}

	/// \}

	/// \name Property: contractSalesCurrencyDesc
	/// \{
	public String GetContractSalesCurrencyDesc() {
		return getStringValue( 2);
	}

	public void SetContractSalesCurrencyDesc(String value) {
		setStringValue(2 , value);
	}

	public Boolean HasContractSalesCurrencyDesc() {
		return hasValue( 2);
	}

	public void UnsetContractSalesCurrencyDesc() {
		unsetValue( 2 );
	}

	/// \}

	/// \name Property: contractTypeCode
	/// \{
	public String GetContractTypeCode() {
		return getStringValue( 3);
	}

	public void SetContractTypeCode(String value) {
		setStringValue(3 , value);
	}

	public Boolean HasContractTypeCode() {
		return hasValue( 3);
	}

	public void UnsetContractTypeCode() {
		unsetValue( 3 );
	}

	/// \}

	/// \name Property: contractTypeDescription
	/// \{
	public String GetContractTypeDescription() {
		return getStringValue( 4);
	}

	public void SetContractTypeDescription(String value) {
		setStringValue(4 , value);
	}

	public Boolean HasContractTypeDescription() {
		return hasValue( 4);
	}

	public void UnsetContractTypeDescription() {
		unsetValue( 4 );
	}

	/// \}

	/// \name Property: description
	/// \{
	public String GetDescription() {
		return getStringValue( 5);
	}

	public void SetDescription(String value) {
		setStringValue(5 , value);
	}

	public Boolean HasDescription() {
		return hasValue( 5);
	}

	public void UnsetDescription() {
		unsetValue( 5 );
	}

	/// \}

	/// \name Property: serviceContractCode
	/// \{
	public String GetServiceContractCode() {
		return getStringValue( 6);
	}
	
	/// <summary>
	/// This setter is private and has no Has or Unset pair, so once constructed the key cannot be
	/// changed or cleared through this class.
	/// </summary>
	private void setServiceContractCode(String value) {
		setStringValue(6 , value);
	}

	/// \}

	/// \name Property: serviceContractEffectivePeriodFrom
	/// \{
	public DateTime GetServiceContractEffectivePeriodFrom() {
		// Rows 7 and 8 are typed "date" in the table, so these two properties use the date
		// accessors instead of the string ones.
		return getDateValue( 7);
	}

	public void SetServiceContractEffectivePeriodFrom(DateTime value) {
		setDateValue(7 , value);
	}

	public Boolean HasServiceContractEffectivePeriodFrom() {
		return hasValue( 7);
	}

	public void UnsetServiceContractEffectivePeriodFrom() {
		unsetValue( 7 );
	}

	/// \}

	/// \name Property: serviceContractEffectivePeriodTo
	/// \{
	public DateTime GetServiceContractEffectivePeriodTo() {
		return getDateValue( 8);
	}

	public void SetServiceContractEffectivePeriodTo(DateTime value) {
		setDateValue(8 , value);
	}

	public Boolean HasServiceContractEffectivePeriodTo() {
		return hasValue( 8);
	}

	public void UnsetServiceContractEffectivePeriodTo() {
		unsetValue( 8 );
	}

	/// \}

	/// \name Property: serviceContractStatus
	/// \{
	public String GetServiceContractStatus() {
		return getStringValue( 9);
	}

	/// <summary>
	/// Row 9 lists the enumeration values recorded for status; this setter passes the string to the
	/// base class unchanged.
	/// </summary>
	public void SetServiceContractStatus(String value) {
		setStringValue(9 , value);
	}

	public Boolean HasServiceContractStatus() {
		return hasValue( 9);
	}

	public void UnsetServiceContractStatus() {
		unsetValue( 9 );
	}

	/// \}

	/// \name Property: soldToBusinessPartnerCode
	/// \{
	public String GetSoldToBusinessPartnerCode() {
		return getStringValue( 10);
	}

	public void SetSoldToBusinessPartnerCode(String value) {
		setStringValue(10 , value);
	}

	public Boolean HasSoldToBusinessPartnerCode() {
		return hasValue( 10);
	}

	public void UnsetSoldToBusinessPartnerCode() {
		unsetValue( 10 );
	}

	/// \}

	/// \name Method: ListContractVersion
	/// \{
	public ContractVersionIterator ListContractVersion() {
		// Index 11 is the component row, and the cast matches the ContractVersionIterator that
		// _createComponentIterator returns for that index.
		return (ContractVersionIterator) listComponents(11);
	}
	
	/// <summary>
	/// Returns the same instance given to createComponent, so the caller can go on setting fields
	/// on the new version.
	/// </summary>
	public ContractVersion CreateContractVersion(long p_contractVersionNumber) {
		ContractVersion componentToCreate = new ContractVersion(p_contractVersionNumber);
		createComponent(componentToCreate);
		return componentToCreate;
	}

	/// <summary>
	/// Creates a version whose contractVersionNumber stays unset, because the parameterless
	/// constructor skips the key setter.
	/// </summary>
	public ContractVersion CreateContractVersion() {
		ContractVersion componentToCreate = new ContractVersion();
		createComponent(componentToCreate);
		return componentToCreate;
	}
	
	/// <summary>
	/// The new instance carries only the version number, and that number is what identifies the
	/// child being changed.
	/// </summary>
	public ContractVersion ChangeContractVersion(long p_contractVersionNumber) {
		ContractVersion componentToChange = new ContractVersion(p_contractVersionNumber);
		changeComponent(componentToChange);
		return componentToChange;
	}
	public void DeleteContractVersion(long p_contractVersionNumber) {
		// The key-only instance exists only to tell the base class which version to delete; the
		// next overload instead hands over an entity the caller already holds.
		ContractVersion componentToDelete = new ContractVersion(p_contractVersionNumber);				
		deleteComponent(componentToDelete);
	}

	public void DeleteContractVersion(ContractVersion componentToDelete) {
		deleteExistingComponent(componentToDelete);
	}

	/// \}	

	/// @cond INTERNAL	
	protected override BdeIterator _createComponentIterator (int index) {
		switch (index) {
		// Only the component row 11 yields an iterator; any other index, including scalar field
		// rows, returns null.
		case 11:
			return new ContractVersionIterator();
		        default:
			      return null;
	        }
	}
	/// @endcond

	/// @cond INTERNAL
	protected override String getMetaData(int ItemIndex, int ProperyIndex) {
		try {
			// Out-of-range lookups return null instead of throwing. For example, (7, 2) returns
			// null because row 7 has only a name and a type.
			return s_metaData[ ItemIndex ][ ProperyIndex  ];
		} catch (Exception) {
			return null;
		}
	}
	/// @endcond
	
	
	/// @cond INTERNAL	
	internal static String _getPrimaryKeys (String sParentName) {	
		String ownKeys = "";
		ownKeys = ownKeys + sParentName + SERVICECONTRACTCODE + ';';
		// With an empty sParentName the result starts "ServiceContract_V3.serviceContractCode;"
		// and continues with "ServiceContract_V3.ContractVersion.contractVersionNumber;" followed
		// by the ConfigurationLine keys.
		ownKeys = ownKeys + ContractVersion._getPrimaryKeys(s_metaData[ 0][ ITEM_NAME  ] + '.');
		return ownKeys;
	}	
	/// @endcond
}
