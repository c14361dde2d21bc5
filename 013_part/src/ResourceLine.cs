/*
 * Describes one resource line as an entity whose field values live in the base class and are
 * addressed by integer index, with s_metaData giving each index its name, type and constraint
 * facets. Every Get/Set/Has/Unset method forwards its fixed index to a typed base accessor, so the
 * index in each method must equal that field's row in s_metaData. The resource line number is the
 * key: it has no public setter or Unset, and _getPrimaryKeys adds it to the key list a parent
 * entity builds.
 */
using GalraVio.Adapter.BdeImpl;
public class ResourceLine : BusinessDataEntity {

    /// <summary>
    /// Row 0 holds only the entity name, so ITEM_NAME can only select that single entry. Each later
    /// row is the field name, its type, then facet strings, and its row number is the index the
    /// accessors use: costType sits in row 2 and GetCostType calls getStringValue(2). Inserting or
    /// reordering rows would shift every accessor after that point.
    /// </summary>
    private static string[][] s_metaData = new string[][] { 
        new string[] { "ResourceLine"},
        new string[] {"costComponentCode",
            "string",
            "maxLength:8",
            "minLength:1"},
        new string[] {"costType",
            "string",
            "enumeration:labor",
            "enumeration:material",
            "enumeration:other",
            "enumeration:subcon",
            "enumeration:tool"},
        new string[] {"deliveryType",
            "string",
            "enumeration:purch.local",
            "enumeration:purch.order",
            "enumeration:return.car",
            "enumeration:return.warh",
            "enumeration:warh",
            "enumeration:warh.car",
            "enumeration:warh.direct",
            "enumeration:warh.kit",
            "enumeration:warh.serv"},
        new string[] {"numberOfHeadsRequired",
            "decimal",
            "totalDigits:5",
            "fractionDigits:2"},
        new string[] {"requiredItemCode",
            "string",
            "maxLength:47"},
        new string[] {"requiredQuantityInQuantityUOMUOM",
            "string",
            "maxLength:3"},
        new string[] {"requiredQuantityInQuantityUOMValue",
            "decimal",
            "totalDigits:17",
            "fractionDigits:2"},
        new string[] {"resourceLineNumber",
            "long",
            "totalDigits:4",
            "pattern:\\-?[1-9]{1}([0-9]{0,})"},
        new string[] {"taskID",
            "string",
            "maxLength:8"}    
    };
    
    /// <summary>
    /// Each field constant is the entity name, a dot and the field name from s_metaData; _ALL_ puts
    /// an asterisk where the field name would go.
    /// </summary>
    public static string _ALL_ = "ResourceLine.*";
    public static string COSTCOMPONENTCODE = "ResourceLine.costComponentCode";
    public static string COSTTYPE = "ResourceLine.costType";
    public static string DELIVERYTYPE = "ResourceLine.deliveryType";
    public static string NUMBEROFHEADSREQUIRED = "ResourceLine.numberOfHeadsRequired";
    public static string REQUIREDITEMCODE = "ResourceLine.requiredItemCode";
    public static string REQUIREDQUANTITYINQUANTITYUOMUOM = "ResourceLine.requiredQuantityInQuantityUOMUOM";
    public static string REQUIREDQUANTITYINQUANTITYUOMVALUE = "ResourceLine.requiredQuantityInQuantityUOMValue";
    public static string RESOURCELINENUMBER = "ResourceLine.resourceLineNumber";
    public static string TASKID = "ResourceLine.taskID";
    /// <summary>
    /// Leaves the key unset. ResourceLineIterator and the parent's keyless CreateResourceLine build
    /// entities through this constructor.
    /// </summary>
    internal ResourceLine() : base(s_metaData[0][ITEM_NAME]) { }
    /// <summary>
    /// The private key setter is reached only from here, so a key can be given to a new instance
    /// but not changed afterward through this class.
    /// </summary>
    public ResourceLine(long p_resourceLineNumber) : base(s_metaData[0][ITEM_NAME]) {
        setResourceLineNumber(p_resourceLineNumber);
    }
    public string GetCostComponentCode() {
        return getStringValue(1);
    }

    public void SetCostComponentCode( string value) {
        setStringValue(1, value);
    }
 
    public bool HasCostComponentCode() {
        return hasValue(1);
    }

    public void UnsetCostComponentCode() {
        unsetValue(1);
    }
    public string GetCostType() {
        return getStringValue(2);
    }

    public void SetCostType( string value) {
        setStringValue(2, value);
    }
 
    public bool HasCostType() {
        return hasValue(2);
    }

    public void UnsetCostType() {
        unsetValue(2);
    }
    public string GetDeliveryType() {
        return getStringValue(3);
    }

    public void SetDeliveryType( string value) {
        setStringValue(3, value);
    }
 
    public bool HasDeliveryType() {
        return hasValue(3);
    }

    public void UnsetDeliveryType() {
        unsetValue(3);
    }
    /// <summary>
    /// Decimal fields are exposed as double. Under the XML Schema meaning of totalDigits 5 and
    /// fractionDigits 2, the largest value the facets allow is 999.99.
    /// </summary>
    public double GetNumberOfHeadsRequired() {
        return getDoubleValue(4);
    }

    public void SetNumberOfHeadsRequired( double value) {
        setDoubleValue(4, value);
    }
 
    public bool HasNumberOfHeadsRequired() {
        return hasValue(4);
    }

    public void UnsetNumberOfHeadsRequired() {
        unsetValue(4);
    }
    public string GetRequiredItemCode() {
        return getStringValue(5);
    }

    public void SetRequiredItemCode( string value) {
        setStringValue(5, value);
    }
 
    public bool HasRequiredItemCode() {
        return hasValue(5);
    }

    public void UnsetRequiredItemCode() {
        unsetValue(5);
    }
    public string GetRequiredQuantityInQuantityUOMUOM() {
        return getStringValue(6);
    }

    public void SetRequiredQuantityInQuantityUOMUOM( string value) {
        setStringValue(6, value);
    }
 
    public bool HasRequiredQuantityInQuantityUOMUOM() {
        return hasValue(6);
    }

    public void UnsetRequiredQuantityInQuantityUOMUOM() {
        unsetValue(6);
    }
    /// <summary>
    /// The required quantity is split across two fields: this numeric value at index 7, and its
    /// unit code of at most 3 characters at index 6.
    /// </summary>
    public double GetRequiredQuantityInQuantityUOMValue() {
        return getDoubleValue(7);
    }

    public void SetRequiredQuantityInQuantityUOMValue( double value) {
        setDoubleValue(7, value);
    }
 
    public bool HasRequiredQuantityInQuantityUOMValue() {
        return hasValue(7);
    }

    public void UnsetRequiredQuantityInQuantityUOMValue() {
        unsetValue(7);
    }
    /// <summary>
    /// The pattern facet in row 8 requires an optional minus sign followed by a nonzero first
    /// digit, so 12 and -7 match but 0 and 012 do not. With totalDigits 4, the largest value is
    /// 9999.
    /// </summary>
    public long GetResourceLineNumber() {
        return getLongValue(8);
    }

    private void setResourceLineNumber( long value) {
        setLongValue(8, value);
    }
 
    public string GetTaskID() {
        return getStringValue(9);
    }

    public void SetTaskID( string value) {
        setStringValue(9, value);
    }
 
    public bool HasTaskID() {
        return hasValue(9);
    }

    public void UnsetTaskID() {
        unsetValue(9);
    }
 
    /// <summary>
    /// ResourceLine has no component rows in s_metaData, and this returns null for every index.
    /// </summary>
    protected override BdeIterator _createComponentIterator(int index) {
        return null;
    }

    /// <summary>
    /// An index past the end of either array throws IndexOutOfRangeException, which is caught and
    /// turned into null. For example, row 1 has four entries, so asking for property 4 of
    /// costComponentCode yields null rather than an exception.
    /// </summary>
    protected override string getMetaData(int ItemIndex, int ProperyIndex) {
        try 
        {
            return s_metaData[ItemIndex][ProperyIndex];
        } catch (System.Exception ) 
        {
            return null;
        }
    }
    /// <summary>
    /// Builds one semicolon-terminated key path by putting sParentName in front of the field
    /// constant. Given "ServiceActivityTemplate_V2.", it returns
    /// "ServiceActivityTemplate_V2.ResourceLine.resourceLineNumber;".
    /// </summary>
    internal static string _getPrimaryKeys(string sParentName) {
        string result = "";
        result += sParentName + RESOURCELINENUMBER + ";";
        return result;
    }
}
