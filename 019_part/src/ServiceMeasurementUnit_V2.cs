/*
 * Defines a business data entity with two string values, a description and a measurement unit
 * code, described by a static metadata table. Row 0 of the table holds the entity name, and rows 1
 * and 2 hold the name, type and length limits of each field. The accessors read and write the
 * values by those same indexes. The code can be given only through the public constructor. The
 * primary-key builder returns the qualified code name followed by a semicolon.
 */
using System;

public class ServiceMeasurementUnit_V2 : GalraVio.Adapter.BdeImpl.BusinessDataEntity
{
  private static string[][] s_metaData;
  public static string _ALL_;
  public static string DESCRIPTION;
  public static string MEASUREMENTUNITCODE;

  /*
   * Definition of meta data
   */
  static ServiceMeasurementUnit_V2()
  {
    // Value index 1 matches row 1 and value index 2 matches row 2, so reordering the rows would
    // shift which field each accessor reaches.
    ServiceMeasurementUnit_V2.s_metaData = new string[][] {
       new string[]{ "ServiceMeasurementUnit_V2" },
       new string[]{ "description", "string", "maxLength:30", "minLength:1" },
       new string[]{ "measurementUnitCode", "string", "maxLength:10", "minLength:1" },
    };
    ServiceMeasurementUnit_V2._ALL_ = "ServiceMeasurementUnit_V2.*";
    ServiceMeasurementUnit_V2.DESCRIPTION = "ServiceMeasurementUnit_V2.description";
    ServiceMeasurementUnit_V2.MEASUREMENTUNITCODE = "ServiceMeasurementUnit_V2.measurementUnitCode";
  }

  /// <summary>
  /// Builds an instance with no code set; the iterator and manager factories use it.
  /// </summary>
  internal ServiceMeasurementUnit_V2() : 
      base(ServiceMeasurementUnit_V2.s_metaData[0][GalraVio.Adapter.BdeImpl.BusinessDataEntity.ITEM_NAME])
  {
  }

  /*
   * Constructor
   */
  public ServiceMeasurementUnit_V2(string p_measurementUnitCode) : 
      base(ServiceMeasurementUnit_V2.s_metaData[0][GalraVio.Adapter.BdeImpl.BusinessDataEntity.ITEM_NAME])
  {
    // The code setter is private, so this constructor is the only public way to assign the key.
    setMeasurementUnitCode(p_measurementUnitCode);
  }

  /*
   * Get-method for: Description
   */
  public string GetDescription()
  {
    return base.getStringValue(1);
  }

  /* 
   * Set-method for: <Description>
   */
  public void SetDescription(string value)
  {
    base.setStringValue(1, value);
  }

  public bool HasDescription()
  {
    return base.hasValue(1);
  }

  public void UnsetDescription()
  {
    base.unsetValue(1);
  }

  /*
   * Get-method for: MeasurementUnitCode
   */
  public string GetMeasurementUnitCode()
  {
    return base.getStringValue(2);
  }

  /* 
   * Set-method for: <MeasurementUnitCode>
   */
  private void setMeasurementUnitCode(string value)
  {
    base.setStringValue(2, value);
  }

  // Methods for component BDE's
  protected override GalraVio.Adapter.BdeImpl.BdeIterator _createComponentIterator(int index)
  {
    // There are no component entities, so every index yields null.
    switch (index)
      {
      default: 
        return null;
      }
  }

  protected override string getMetaData(int ItemIndex, int ProperyIndex)
  {
    try
      {
        // An index out of range throws, and the catch turns that into null; for example (1, 3)
        // gives "minLength:1", while (1, 4) gives null.
        return ServiceMeasurementUnit_V2.s_metaData[ItemIndex][ProperyIndex];
      }
    catch (Exception)
      {
        return null;
      }
  }

  internal static string _getPrimaryKeys(string sParentName)
  {
    string keysetString = "";
    // With an empty parent name this yields "ServiceMeasurementUnit_V2.measurementUnitCode;".
    keysetString = (keysetString + sParentName + ServiceMeasurementUnit_V2.MEASUREMENTUNITCODE + ";");
    return keysetString;
  }
}
