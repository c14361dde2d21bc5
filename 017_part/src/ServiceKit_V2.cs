/*
 * Describes a service kit record as a set of string fields with length limits, which the
 * BusinessDataEntity base stores and reads by numeric index. Row 0 of s_metaData holds the entity
 * name, and rows 1 to 6 each hold one field, so the index an accessor passes must match that
 * field's row. The service kit code is the only key. It can be set only through the public
 * constructor, and _getPrimaryKeys builds the key list from it.
 */
using GalraVio.Adapter.BdeImpl;

public class ServiceKit_V2 : BusinessDataEntity {

  /// <summary>
  /// Each row after the first gives a name, a type and then optional limits. For example, row 3
  /// (serviceKitTypeCode) allows 1 to 3 characters, and warehouseDescription has no minLength.
  /// </summary>
  private static string[][] s_metaData = {
    new string[] { "ServiceKit_V2" },
    new string[] { "description", "string", "maxLength:30", "minLength:1" },
    new string[] { "serviceKitCode", "string", "maxLength:6", "minLength:1" },
    new string[] { "serviceKitTypeCode", "string", "maxLength:3", "minLength:1" },
    new string[] { "warehouseCode", "string", "maxLength:6", "minLength:1" },
    new string[] { "warehouseDescription", "string", "maxLength:30" },
    new string[] { "warehouse", "string", "maxLength:6", "minLength:1" },
   };

  /// <summary>
  /// Each of these is the entity name, a dot and a field name from s_metaData.
  /// </summary>
  public static string _ALL_ = "ServiceKit_V2.*";
  public static string DESCRIPTION = "ServiceKit_V2.description";
  public static string SERVICEKITCODE = "ServiceKit_V2.serviceKitCode";
  public static string SERVICEKITTYPECODE = "ServiceKit_V2.serviceKitTypeCode";
  public static string WAREHOUSECODE = "ServiceKit_V2.warehouseCode";
  public static string WAREHOUSEDESCRIPTION = "ServiceKit_V2.warehouseDescription";
  public static string WAREHOUSE = "ServiceKit_V2.warehouse";

  /// <summary>
  /// Sets no field; the iterator and manager call it to make blank entities.
  /// </summary>
  internal ServiceKit_V2() 
    : base(s_metaData[0][ITEM_NAME])
  {
  }

  public ServiceKit_V2( string p_serviceKitCode ) 
    : base(s_metaData[0][ITEM_NAME])
  {
    setServiceKitCode( p_serviceKitCode );
  }

  public string GetDescription()
  {
    return getStringValue( 1 );
  }

  public void SetDescription( string value )
  {
    setStringValue( 1, value );
  }

  public bool HasDescription()
  {
    return hasValue( 1 );
  }

  public void UnsetDescription()
  {
    unsetValue( 1 );
  }

  public string GetServiceKitCode()
  {
    return getStringValue( 2 );
  }

  /// <summary>
  /// Private, so code outside this class can give the key only through the public constructor.
  /// </summary>
  private void setServiceKitCode( string value )
  {
    setStringValue( 2, value );
  }

  public string GetServiceKitTypeCode()
  {
    return getStringValue( 3 );
  }

  public void SetServiceKitTypeCode( string value )
  {
    setStringValue( 3, value );
  }

  public bool HasServiceKitTypeCode()
  {
    return hasValue( 3 );
  }

  public void UnsetServiceKitTypeCode()
  {
    unsetValue( 3 );
  }

  public string GetWarehouseCode()
  {
    return getStringValue( 4 );
  }

  public void SetWarehouseCode( string value )
  {
    setStringValue( 4, value );
  }

  public bool HasWarehouseCode()
  {
    return hasValue( 4 );
  }

  public void UnsetWarehouseCode()
  {
    unsetValue( 4 );
  }

  public string GetWarehouseDescription()
  {
    return getStringValue( 5 );
  }

  public void SetWarehouseDescription( string value )
  {
    setStringValue( 5, value );
  }

  public bool HasWarehouseDescription()
  {
    return hasValue( 5 );
  }

  public void UnsetWarehouseDescription()
  {
    unsetValue( 5 );
  }

  public string GetWarehouse()
  {
    return getStringValue( 6 );
  }

  public void SetWarehouse( string value )
  {
    setStringValue( 6, value );
  }

  public bool HasWarehouse()
  {
    return hasValue( 6 );
  }

  public void UnsetWarehouse()
  {
    unsetValue( 6 );
  }

  protected override BdeIterator _createComponentIterator(int index)
  {
    // Returns null for every index, since this entity has only string fields and no component
    // lists.
    return null;
  }

  protected override string getMetaData(int ItemIndex, int ProperyIndex) 
  {
    // Any lookup failure, such as an index past the end of a row, yields null instead of an
    // exception. For example, row 5 has three entries, so property index 3 returns null.
    try
    {
      return s_metaData[ItemIndex][ProperyIndex];
    }
    catch ( System.Exception )
    {
      return null;
    }
  }

  internal static string _getPrimaryKeys( string sParentName ) 
  {
    string result = "";
    // With an empty parent name this gives "ServiceKit_V2.serviceKitCode;", one key ending in a
    // semicolon.
    result = result + sParentName + SERVICEKITCODE + ";";

    return result;
  }

}
