/*
 * Models a contract version as a BusinessDataEntity whose fields are described by the static
 * s_metaData table. Each accessor reaches its value through the row index of that field in the
 * table. The version number is fixed at construction, while the status can be read, set, tested
 * and cleared. ConfigurationLine children are listed, created, changed and deleted through the
 * base component calls at row 3. The base class reads the table back through getMetaData and
 * obtains child iterators from _createComponentIterator, and _getPrimaryKeys chains key paths down
 * into ConfigurationLine.
 */
using System;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

/** \file
This file is a part of business data object model SDK - C# language reference
implementation produced by code generation engine.
*/

public class ContractVersion : BusinessDataEntity {
	/// <summary>
	/// Row 0 holds the entity name, and each later row gives a field name, its type and constraint
	/// strings. A row's position is the index the accessors below pass to the base class, so
	/// reordering rows would shift every accessor onto the wrong field.
	/// </summary>
	private static String[][] s_metaData = {
	     new String[] {"ContractVersion"},
	     new String[] {"contractVersionNumber", "long", "totalDigits:4"},
	     new String[] {"contractVersionStatus", "string", "enumeration:", "enumeration:active", "enumeration:canceled", "enumeration:closed", "enumeration:expired", "enumeration:open"},
	     new String[] {"ConfigurationLine", "Comp"}
	};

	/// <summary>
	/// ContractVersionIterator._createBde uses this constructor, so entities made during iteration
	/// start without a version number.
	/// </summary>
	internal ContractVersion() : base( s_metaData[ 0][ ITEM_NAME  ] ) {}

	
	/// \name Construction and generic
	/// \{

	
	public ContractVersion(long p_contractVersionNumber) : 
		base( s_metaData[ 0][ ITEM_NAME  ] ) {
		setContractVersionNumber( p_contractVersionNumber );
	}

	/// \}

	/// @cond INTERNAL
	public static string _ALL_ = "ContractVersion.*";
	public static string CONTRACTVERSIONNUMBER = "ContractVersion.contractVersionNumber";
	/// @endcond

	/// @cond INTERNAL
	public static string CONTRACTVERSIONSTATUS = "ContractVersion.contractVersionStatus";
	/// @endcond
	
	/// \name Property: contractVersionNumber
	/// \{
	public long GetContractVersionNumber() {
		return getLongValue( 1);
	}
	
	/// <summary>
	/// This setter is private and has no Has or Unset pair, because the version number acts as the
	/// key and is set only by the public constructor.
	/// </summary>
	private void setContractVersionNumber(long value) {
		setLongValue(1 , value);
	}

	/// \}

	/// \name Property: contractVersionStatus
	/// \{
	public String GetContractVersionStatus() {
		return getStringValue( 2);
	}

	public void SetContractVersionStatus(String value) {
		setStringValue(2 , value);
	}

	public Boolean HasContractVersionStatus() {
		return hasValue( 2);
	}

	public void UnsetContractVersionStatus() {
		unsetValue( 2 );
	}

	/// \}

	/// \name Method: ListConfigurationLine
	/// \{
	public ConfigurationLineIterator ListConfigurationLine() {
		// The cast matches the ConfigurationLineIterator that _createComponentIterator returns for
		// index 3.
		return (ConfigurationLineIterator) listComponents(3);
	}
	
	public ConfigurationLine CreateConfigurationLine(long p_confLineNumber) {
		ConfigurationLine componentToCreate = new ConfigurationLine(p_confLineNumber);
		createComponent(componentToCreate);
		return componentToCreate;
	}

	/// <summary>
	/// Unlike the overload above, this creates a line with no line number set.
	/// </summary>
	public ConfigurationLine CreateConfigurationLine() {
		ConfigurationLine componentToCreate = new ConfigurationLine();
		createComponent(componentToCreate);
		return componentToCreate;
	}
	
	/// <summary>
	/// Builds a fresh instance that carries only the key and hands it to the base class; the caller
	/// fills the returned object with the changed fields.
	/// </summary>
	public ConfigurationLine ChangeConfigurationLine(long p_confLineNumber) {
		ConfigurationLine componentToChange = new ConfigurationLine(p_confLineNumber);
		changeComponent(componentToChange);
		return componentToChange;
	}
	public void DeleteConfigurationLine(long p_confLineNumber) {
		// This throwaway instance exists only to carry the key of the line to delete.
		ConfigurationLine componentToDelete = new ConfigurationLine(p_confLineNumber);				
		deleteComponent(componentToDelete);
	}

	public void DeleteConfigurationLine(ConfigurationLine componentToDelete) {
		deleteExistingComponent(componentToDelete);
	}

	/// \}	

	/// @cond INTERNAL	
	protected override BdeIterator _createComponentIterator (int index) {
		switch (index) {
		case 3:
			return new ConfigurationLineIterator();
		        default:
			      return null;
	        }
	}
	/// @endcond

	/// @cond INTERNAL
	protected override String getMetaData(int ItemIndex, int ProperyIndex) {
		try {
			// Any index outside the table throws and is turned into null. For example, (1, 3)
			// returns null because row 1 has only three entries.
			return s_metaData[ ItemIndex ][ ProperyIndex  ];
		} catch (Exception) {
			return null;
		}
	}
	/// @endcond
	
	
	/// @cond INTERNAL	
	internal static String _getPrimaryKeys (String sParentName) {	
		String ownKeys = "";
		ownKeys = ownKeys + sParentName + CONTRACTVERSIONNUMBER + ';';
		// The prefix passed on is this entity's own name plus a dot, without sParentName. So an
		// input of "X." yields "X.ContractVersion.contractVersionNumber;" followed by
		// ConfigurationLine keys that begin with "ContractVersion.".
		ownKeys = ownKeys + ConfigurationLine._getPrimaryKeys(s_metaData[ 0][ ITEM_NAME  ] + '.');
		return ownKeys;
	}	
	/// @endcond
}
