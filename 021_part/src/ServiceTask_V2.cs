/*
 * Represents a service task record whose fields are laid out by a static metadata table and read
 * or written by position through the base class accessors. Row 0 names the entity for the base
 * constructor, and rows 1 to 6 give each field's name, type and constraints, matching the index
 * every accessor passes. The service task code is the key, set only by the public constructor and
 * reported by _getPrimaryKeys.
 */
using System;
using GalraVio.Adapter.BdeImpl;
using GalraVio.Adapter.Bde;

/// <summary>
/// Specific BDE Object
/// </summary>

public class ServiceTask_V2 : BusinessDataEntity
{
  /// <summary>
  /// A row's index doubles as the value index the accessors pass, so reordering rows means
  /// renumbering every getter, setter, has and unset call.
  /// </summary>
  private static string[][] s_metaData = { 
    new String[] {"ServiceTask_V2"},
    new String[] {"costComponentCode", "string", "maxLength:8"},
    new String[] {"description", "string", "maxLength:30", "minLength:1"},
    new String[] {"laborRateCode", "string", "maxLength:3"},
    new String[] {"numberOfHeadsRequired", "decimal", "totalDigits:5", "fractionDigits:2"},
    new String[] {"serviceTaskCode", "string", "maxLength:8", "minLength:1"},
    new String[] {"taskDuration", "string", "maxLength:24"}
	};

	public static string _ALL_ = "ServiceTask_V2.*"; 
	public static string COSTCOMPONENTCODE = "ServiceTask_V2.costComponentCode"; 
	public static string DESCRIPTION = "ServiceTask_V2.description"; 
	public static string LABORRATECODE = "ServiceTask_V2.laborRateCode"; 
	public static string NUMBEROFHEADSREQUIRED = "ServiceTask_V2.numberOfHeadsRequired"; 
	public static string SERVICETASKCODE = "ServiceTask_V2.serviceTaskCode"; 
	public static string TASKDURATION = "ServiceTask_V2.taskDuration"; 


  /// <summary>
  /// Used by the iterator's and manager's _createBde factories; no key is set here.
  /// </summary>
  internal ServiceTask_V2() : base(s_metaData[0][BusinessDataEntity.ITEM_NAME])
  {
  }
  /// <summary>
  /// The key setter is private, so this constructor is the only way to give an instance its service
  /// task code.
  /// </summary>
  public ServiceTask_V2(string p_serviceTaskCode) : base(s_metaData[0][BusinessDataEntity.ITEM_NAME])
  {
    this.setServiceTaskCode(p_serviceTaskCode);
  }
  public string GetCostComponentCode()
  {
    return getStringValue(1);
  }
  public void SetCostComponentCode(string value)
  {
    setStringValue(1, value);
  }
  public bool HasCostComponentCode()
  {
    return hasValue(1);
  }
  public void UnsetCostComponentCode()
  {
    unsetValue(1);
  }
  public string GetDescription()
  {
    return getStringValue(2);
  }
  public void SetDescription(string value)
  {
    setStringValue(2, value);
  }
  public bool HasDescription()
  {
    return hasValue(2);
  }
  public void UnsetDescription()
  {
    unsetValue(2);
  }
  public string GetLaborRateCode()
  {
    return getStringValue(3);
  }
  public void SetLaborRateCode(string value)
  {
    setStringValue(3, value);
  }
  public bool HasLaborRateCode()
  {
    return hasValue(3);
  }
  public void UnsetLaborRateCode()
  {
    unsetValue(3);
  }
  public double GetNumberOfHeadsRequired()
  {
    return getDoubleValue(4);
  }
  public void SetNumberOfHeadsRequired(double value)
  {
    setDoubleValue(4, value);
  }
  public bool HasNumberOfHeadsRequired()
  {
    return hasValue(4);
  }
  public void UnsetNumberOfHeadsRequired()
  {
    unsetValue(4);
  }
  public string GetServiceTaskCode()
  {
    return getStringValue(5);
  }
  private void setServiceTaskCode(string value)
  {
    setStringValue(5, value);
  }  
  public string GetTaskDuration()
  {
    return getStringValue(6);
  }
  public void SetTaskDuration(string value)
  {
    setStringValue(6, value);
  }
  public bool HasTaskDuration()
  {
    return hasValue(6);
  }
  public void UnsetTaskDuration()
  {
    unsetValue(6);
  }
  protected override BdeIterator _createComponentIterator(int index)
  {
    return null;
  }
  
  /// <summary>
  /// Out-of-range row or property indexes, such as asking for a constraint beyond a row's length,
  /// return null instead of throwing.
  /// </summary>
  protected override string getMetaData(int ItemIndex, int ProperyIndex)
  {
    try
    {
      return s_metaData[ItemIndex][ProperyIndex];
    }
    catch(Exception)
    {
      return null;
    }
  }

  /// <summary>
  /// With an empty parent name this yields "ServiceTask_V2.serviceTaskCode;", a single key path
  /// ended by a semicolon.
  /// </summary>
  internal static string _getPrimaryKeys(string sParentName)
  {
    string result = "";
    result = result + sParentName + SERVICETASKCODE + ";"; 
    
    return result;
  }
}
