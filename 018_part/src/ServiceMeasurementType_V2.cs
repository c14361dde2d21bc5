/*
 * Reads ServiceMeasurementType_V2 records through the shared BDE base classes: the manager lists
 * records or shows one by measurement code, and sends subscribe requests to the base by operation
 * name. The iterator and the manager build entities and iterators through factory overrides, so
 * results from the base can be cast to the specific types. Each entity reads and writes its fields
 * by index, and each index matches a row of the static metadata table. The measurement code is the
 * only primary key; in this code it can only be set through the constructor.
 */
using System;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

public class ServiceMeasurementType_V2Manager : BdeManager
    {
	/// <summary>
	/// Primary-key string cached for all manager instances; it stays null until the first
	/// _getPrimaryKeys call fills it.
	/// </summary>
	static private string _primaryKeys    = null;

	public ServiceMeasurementType_V2Manager() : base()
	{  
	}
    
    /// <summary>
    /// Same as List(-1); the cast relies on _createIterator, which gives the base a
    /// ServiceMeasurementType_V2Iterator to fill.
    /// </summary>
    public ServiceMeasurementType_V2Iterator List()
	{
          return (ServiceMeasurementType_V2Iterator)base.list(-1);
	}
	
	public ServiceMeasurementType_V2Iterator List(int maxNrOfObjects)
	{
          return (ServiceMeasurementType_V2Iterator)base.list(maxNrOfObjects);
	}
	
    public ServiceMeasurementType_V2 Show(string p_measurementCode) 
    {  
          // Builds an entity that holds only the key field and passes it to base.show as the
          // lookup key; the cast relies on the base creating results through _createBde.
          return (ServiceMeasurementType_V2)base.show(new ServiceMeasurementType_V2(p_measurementCode));
    }
    

    
    public void SubscribeEvent(IPublishControl publishControl) 
    {
        // The argument is cast to BusinessDataEntity, so a publish control that is not one throws
        // InvalidCastException; the three subscribe methods differ only in the operation name
        // passed to _specific.
        base._specific((BusinessDataEntity) publishControl, "SubscribeEvent");
    }
    
    public void UnSubscribeEvent(IPublishControl publishControl) 
    {
        base._specific((BusinessDataEntity) publishControl, "UnSubscribeEvent");
    }
    
    public void SubscribeList(IPublishControl publishControl) 
    {
        base._specific((BusinessDataEntity) publishControl, "SubscribeList");
    }
    
    
    /// <summary>
    /// Factory the base uses to create empty entities, for example when it reads results for List
    /// or Show.
    /// </summary>
    protected override BusinessDataEntity _createBde()
	{
		return new ServiceMeasurementType_V2 ();
	}

	protected override BdeIterator _createIterator()
	{
		return new ServiceMeasurementType_V2Iterator();
	}
	
    /// <summary>
    /// Same text as the name in the first metadata row, which the entity constructors pass to the
    /// base.
    /// </summary>
    protected override string _getBdeName()
    {
        return "ServiceMeasurementType_V2";
    }

    protected override string _getPrimaryKeys()
    {
        // On the first call this computes "ServiceMeasurementType_V2.measurementCode;" from an
        // empty parent prefix, and later calls return the cached string.
        if (_primaryKeys==null)
        	_primaryKeys = ServiceMeasurementType_V2._getPrimaryKeys("");
        return _primaryKeys;
    }
}

public class ServiceMeasurementType_V2Iterator : BdeIterator
{
	public ServiceMeasurementType_V2Iterator() : base()
	{
	}
	
	/// <summary>
	/// The cast holds because the base creates elements through _createBde below.
	/// </summary>
	public ServiceMeasurementType_V2 NextElement()
	{
		return (ServiceMeasurementType_V2)_nextElement();
	}
	
	protected override BusinessDataEntity _createBde()
	{
		return new ServiceMeasurementType_V2 ();
	}
}




public class ServiceMeasurementType_V2 : BusinessDataEntity
{
    /// <summary>
    /// Row 0 holds the entity name; rows 1 to 13 each describe one field as name, type and then
    /// constraints, and a row's position is the index the accessors pass to the base. Reordering
    /// rows would shift every accessor onto a different field.
    /// </summary>
    static private string[][] s_metaData = 
	{
		new string[]{"ServiceMeasurementType_V2"},
		new string[]{"dependentNormValueInDependentUOMValue","decimal","totalDigits:12","fractionDigits:2"},
		new string[]{"dependentStartValueInDependentUOMValue","decimal","totalDigits:12","fractionDigits:2"},
		new string[]{"dependentVariableCode","string","maxLength:10"},
		new string[]{"description","string","maxLength:30","minLength:1"},
		new string[]{"followUpActivity","string","maxLength:16"},
		new string[]{"independentNormValInIndependentUOMValue","decimal","totalDigits:12","fractionDigits:2"},
		new string[]{"independentVariableCode","string","maxLength:10"},
		new string[]{"lowerLimitValueInDependentUOMValue","decimal","totalDigits:12","fractionDigits:2"},
		new string[]{"measurementCode","string","maxLength:6","minLength:1"},
		new string[]{"outOfLimitWarning","string","maxLength:3"},
		new string[]{"toolTypeCode","string","maxLength:47"},
		new string[]{"upperLimitValueInDependentUOMValue","decimal","totalDigits:12","fractionDigits:2"},
		new string[]{"useTrend","string","enumeration:between.limits","enumeration:cyclic.decrease","enumeration:cyclic.increase","enumeration:decrease","enumeration:increase","enumeration:none","enumeration:outside.limits"}
	};

    /// <summary>
    /// Qualified field names in the form "entity.field"; _ALL_ uses "*" in place of a field name.
    /// </summary>
    public static string _ALL_ = "ServiceMeasurementType_V2.*";
    public static string DEPENDENTNORMVALUEINDEPENDENTUOMVALUE = "ServiceMeasurementType_V2.dependentNormValueInDependentUOMValue";
    public static string DEPENDENTSTARTVALUEINDEPENDENTUOMVALUE = "ServiceMeasurementType_V2.dependentStartValueInDependentUOMValue";
    public static string DEPENDENTVARIABLECODE = "ServiceMeasurementType_V2.dependentVariableCode";
    public static string DESCRIPTION = "ServiceMeasurementType_V2.description";
    public static string FOLLOWUPACTIVITY = "ServiceMeasurementType_V2.followUpActivity";
    public static string INDEPENDENTNORMVALININDEPENDENTUOMVALUE = "ServiceMeasurementType_V2.independentNormValInIndependentUOMValue";
    public static string INDEPENDENTVARIABLECODE = "ServiceMeasurementType_V2.independentVariableCode";
    public static string LOWERLIMITVALUEINDEPENDENTUOMVALUE = "ServiceMeasurementType_V2.lowerLimitValueInDependentUOMValue";
    public static string MEASUREMENTCODE = "ServiceMeasurementType_V2.measurementCode";
    public static string OUTOFLIMITWARNING = "ServiceMeasurementType_V2.outOfLimitWarning";
    public static string TOOLTYPECODE = "ServiceMeasurementType_V2.toolTypeCode";
    public static string UPPERLIMITVALUEINDEPENDENTUOMVALUE = "ServiceMeasurementType_V2.upperLimitValueInDependentUOMValue";
    public static string USETREND = "ServiceMeasurementType_V2.useTrend";
    
    /// <summary>
    /// Used by the factory overrides; it leaves every field unset, including the measurement code.
    /// </summary>
    internal ServiceMeasurementType_V2() : base (s_metaData[0][ITEM_NAME]) {               
    }
    

    /// <summary>
    /// Stores the key at index 9, the measurementCode row of the metadata table.
    /// </summary>
    public ServiceMeasurementType_V2(string p_measurementCode) : base (s_metaData[0][ITEM_NAME]) 
    {                             
        setMeasurementCode(p_measurementCode);        
    }
    
        
    /// <summary>
    /// The metadata declares this field as a decimal with 12 total and 2 fraction digits, but this
    /// class reads and writes it as a double; the same holds for the other decimal fields at
    /// indexes 2, 6, 8 and 12.
    /// </summary>
    public double GetDependentNormValueInDependentUOMValue () {
        return getDoubleValue(1);
    }
    
    public void SetDependentNormValueInDependentUOMValue (double value) {
        setDoubleValue(1, value);
    }
    
    /// <summary>
    /// Each field has a Get, Set, Has and Unset method that share one index; Has reports whether a
    /// value is set, and Unset clears it.
    /// </summary>
    public bool HasDependentNormValueInDependentUOMValue () {
        return hasValue ( 1 );
    }

    public void UnsetDependentNormValueInDependentUOMValue () {
        unsetValue ( 1 );
    }
        
    public double GetDependentStartValueInDependentUOMValue () {
        return getDoubleValue(2);
    }
    
    public void SetDependentStartValueInDependentUOMValue (double value) {
        setDoubleValue(2, value);
    }
    
    public bool HasDependentStartValueInDependentUOMValue () {
        return hasValue ( 2 );
    }

    public void UnsetDependentStartValueInDependentUOMValue () {
        unsetValue ( 2 );
    }
        
    /// <summary>
    /// String fields have maxLength constraints in the metadata, such as 10 here; no check is made
    /// in this class before the value goes to setStringValue.
    /// </summary>
    public String GetDependentVariableCode () {
        return getStringValue(3);
    }
    
    public void SetDependentVariableCode (String value) {
        setStringValue(3, value);
    }
    
    public bool HasDependentVariableCode () {
        return hasValue ( 3 );
    }

    public void UnsetDependentVariableCode () {
        unsetValue ( 3 );
    }
        
    /// <summary>
    /// Description is one of two fields whose metadata also has minLength:1; the other is the
    /// measurement code.
    /// </summary>
    public String GetDescription () {
        return getStringValue(4);
    }
    
    public void SetDescription (String value) {
        setStringValue(4, value);
    }
    
    public bool HasDescription () {
        return hasValue ( 4 );
    }

    public void UnsetDescription () {
        unsetValue ( 4 );
    }
        
    public String GetFollowUpActivity () {
        return getStringValue(5);
    }
    
    public void SetFollowUpActivity (String value) {
        setStringValue(5, value);
    }
    
    public bool HasFollowUpActivity () {
        return hasValue ( 5 );
    }

    public void UnsetFollowUpActivity () {
        unsetValue ( 5 );
    }
        
    public double GetIndependentNormValInIndependentUOMValue () {
        return getDoubleValue(6);
    }
    
    public void SetIndependentNormValInIndependentUOMValue (double value) {
        setDoubleValue(6, value);
    }
    
    public bool HasIndependentNormValInIndependentUOMValue () {
        return hasValue ( 6 );
    }

    public void UnsetIndependentNormValInIndependentUOMValue () {
        unsetValue ( 6 );
    }
        
    public String GetIndependentVariableCode () {
        return getStringValue(7);
    }
    
    public void SetIndependentVariableCode (String value) {
        setStringValue(7, value);
    }
    
    public bool HasIndependentVariableCode () {
        return hasValue ( 7 );
    }

    public void UnsetIndependentVariableCode () {
        unsetValue ( 7 );
    }
        
    public double GetLowerLimitValueInDependentUOMValue () {
        return getDoubleValue(8);
    }
    
    public void SetLowerLimitValueInDependentUOMValue (double value) {
        setDoubleValue(8, value);
    }
    
    public bool HasLowerLimitValueInDependentUOMValue () {
        return hasValue ( 8 );
    }

    public void UnsetLowerLimitValueInDependentUOMValue () {
        unsetValue ( 8 );
    }
        
    /// <summary>
    /// The key field has no public setter and no Has or Unset method, so callers cannot change it
    /// after construction.
    /// </summary>
    public String GetMeasurementCode () {
        return getStringValue(9);
    }

    /// <summary>
    /// Private, and called only from the public constructor.
    /// </summary>
    private void setMeasurementCode (String value) {
        setStringValue(9, value);
    }


        
    public String GetOutOfLimitWarning () {
        return getStringValue(10);
    }
    
    public void SetOutOfLimitWarning (String value) {
        setStringValue(10, value);
    }
    
    public bool HasOutOfLimitWarning () {
        return hasValue ( 10 );
    }

    public void UnsetOutOfLimitWarning () {
        unsetValue ( 10 );
    }
        
    public String GetToolTypeCode () {
        return getStringValue(11);
    }
    
    public void SetToolTypeCode (String value) {
        setStringValue(11, value);
    }
    
    public bool HasToolTypeCode () {
        return hasValue ( 11 );
    }

    public void UnsetToolTypeCode () {
        unsetValue ( 11 );
    }
        
    public double GetUpperLimitValueInDependentUOMValue () {
        return getDoubleValue(12);
    }
    
    public void SetUpperLimitValueInDependentUOMValue (double value) {
        setDoubleValue(12, value);
    }
    
    public bool HasUpperLimitValueInDependentUOMValue () {
        return hasValue ( 12 );
    }

    public void UnsetUpperLimitValueInDependentUOMValue () {
        unsetValue ( 12 );
    }
        
    /// <summary>
    /// The metadata lists seven allowed values for this field, such as "none" and "between.limits";
    /// the setter below passes any string on without checking it against them.
    /// </summary>
    public String GetUseTrend () {
        return getStringValue(13);
    }
    
    public void SetUseTrend (String value) {
        setStringValue(13, value);
    }
    
    public bool HasUseTrend () {
        return hasValue ( 13 );
    }

    public void UnsetUseTrend () {
        unsetValue ( 13 );
    }
    

    
    /// <summary>
    /// Returns null for every index; no metadata row describes a nested component.
    /// </summary>
    protected override BdeIterator _createComponentIterator(int index)
	{
        return null;
	}
    

    /// <summary>
    /// An index outside the table returns null through the catch. For example, row 3 has three
    /// entries, so asking for property 3 of item 3 returns null, and so does item 14.
    /// </summary>
    protected override string getMetaData (int ItemIndex, int ProperyIndex) {
      try {
        return s_metaData[ItemIndex][ProperyIndex];
      }
      catch (Exception) { }
      return null;
    }

    /// <summary>
    /// Prefixes the parent name to the qualified key name and ends it with a semicolon; an empty
    /// prefix gives "ServiceMeasurementType_V2.measurementCode;".
    /// </summary>
    static internal string _getPrimaryKeys(string sParentName)
    {
        string returnValue = "";
        returnValue += sParentName + MEASUREMENTCODE + ";";
        return returnValue;
    }
    
}
