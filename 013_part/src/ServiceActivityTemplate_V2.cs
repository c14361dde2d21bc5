/*
 * Describes a service activity template with the same index-based scheme as ResourceLine. Rows 1
 * to 20 of s_metaData are scalar fields, and row 21 declares ResourceLine as a child component.
 * The child methods build ResourceLine instances and pass them to the base createComponent,
 * changeComponent, deleteComponent and deleteExistingComponent. ListResourceLine asks for
 * component index 21, which _createComponentIterator maps to a ResourceLineIterator. The template
 * code is the key: it has only a private setter, and _getPrimaryKeys combines it with the child's
 * key path.
 */
using GalraVio.Adapter.BdeImpl;
public class ServiceActivityTemplate_V2 : BusinessDataEntity {

    /// <summary>
    /// Each row's number is the index its accessors use. The last row has "Comp" where the other
    /// rows have a type, marking ResourceLine as a component. Its index, 21, must stay the same in
    /// ListResourceLine and in the _createComponentIterator switch.
    /// </summary>
    private static string[][] s_metaData = new string[][] { 
        new string[] { "ServiceActivityTemplate_V2"},
        new string[] {"activityGroupCode",
            "string",
            "maxLength:6"},
        new string[] {"activityType",
            "string",
            "enumeration:depot",
            "enumeration:field",
            "enumeration:general"},
        new string[] {"checklistCode",
            "long",
            "totalDigits:3"},
        new string[] {"coverageTypeCode",
            "string",
            "maxLength:3"},
        new string[] {"description",
            "string",
            "maxLength:30",
            "minLength:1"},
        new string[] {"installationDownTimePercentage",
            "decimal",
            "totalDigits:5",
            "fractionDigits:2"},
        new string[] {"laborRateCode",
            "string",
            "maxLength:3"},
        new string[] {"measurement",
            "string",
            "maxLength:6"},
        new string[] {"problemCode",
            "string",
            "maxLength:10"},
        new string[] {"serviceActivityTemplateCode",
            "string",
            "maxLength:16",
            "minLength:1"},
        new string[] {"serviceCenterCode",
            "string",
            "maxLength:6"},
        new string[] {"serviceCostItemCode",
            "string",
            "maxLength:47"},
        new string[] {"skill1Code",
            "string",
            "maxLength:4"},
        new string[] {"skill2Code",
            "string",
            "maxLength:4"},
        new string[] {"skill3Code",
            "string",
            "maxLength:4"},
        new string[] {"slackTime",
            "decimal",
            "totalDigits:8",
            "fractionDigits:2"},
        new string[] {"solutionCode",
            "string",
            "maxLength:10"},
        new string[] {"specificForItemCode",
            "string",
            "maxLength:47"},
        new string[] {"subContractorCode",
            "string",
            "maxLength:9"},
        new string[] {"timeDuration",
            "string",
            "maxLength:24"},
        new string[]{"ResourceLine","Comp"}    
    };
    
    public static string _ALL_ = "ServiceActivityTemplate_V2.*";
    public static string ACTIVITYGROUPCODE = "ServiceActivityTemplate_V2.activityGroupCode";
    public static string ACTIVITYTYPE = "ServiceActivityTemplate_V2.activityType";
    public static string CHECKLISTCODE = "ServiceActivityTemplate_V2.checklistCode";
    public static string COVERAGETYPECODE = "ServiceActivityTemplate_V2.coverageTypeCode";
    public static string DESCRIPTION = "ServiceActivityTemplate_V2.description";
    public static string INSTALLATIONDOWNTIMEPERCENTAGE = "ServiceActivityTemplate_V2.installationDownTimePercentage";
    public static string LABORRATECODE = "ServiceActivityTemplate_V2.laborRateCode";
    public static string MEASUREMENT = "ServiceActivityTemplate_V2.measurement";
    public static string PROBLEMCODE = "ServiceActivityTemplate_V2.problemCode";
    public static string SERVICEACTIVITYTEMPLATECODE = "ServiceActivityTemplate_V2.serviceActivityTemplateCode";
    public static string SERVICECENTERCODE = "ServiceActivityTemplate_V2.serviceCenterCode";
    public static string SERVICECOSTITEMCODE = "ServiceActivityTemplate_V2.serviceCostItemCode";
    public static string SKILL1CODE = "ServiceActivityTemplate_V2.skill1Code";
    public static string SKILL2CODE = "ServiceActivityTemplate_V2.skill2Code";
    public static string SKILL3CODE = "ServiceActivityTemplate_V2.skill3Code";
    public static string SLACKTIME = "ServiceActivityTemplate_V2.slackTime";
    public static string SOLUTIONCODE = "ServiceActivityTemplate_V2.solutionCode";
    public static string SPECIFICFORITEMCODE = "ServiceActivityTemplate_V2.specificForItemCode";
    public static string SUBCONTRACTORCODE = "ServiceActivityTemplate_V2.subContractorCode";
    public static string TIMEDURATION = "ServiceActivityTemplate_V2.timeDuration";
    /// <summary>
    /// Leaves the key unset. The iterator and the manager build blank entities through this
    /// constructor.
    /// </summary>
    internal ServiceActivityTemplate_V2() : base(s_metaData[0][ITEM_NAME]) { }
    /// <summary>
    /// The only caller of the private key setter, so the template code can be given here but not
    /// changed later through this class.
    /// </summary>
    public ServiceActivityTemplate_V2(string p_serviceActivityTemplateCode) : base(s_metaData[0][ITEM_NAME]) {
        setServiceActivityTemplateCode(p_serviceActivityTemplateCode);
    }
    /// <summary>
    /// listComponents(21) yields the iterator built by _createComponentIterator(21), which is a
    /// ResourceLineIterator, so the cast holds. If the index here and the switch case stopped
    /// matching, the override would return null.
    /// </summary>
    public ResourceLineIterator ListResourceLine() {
        return (ResourceLineIterator)listComponents(21);
    }
    /// <summary>
    /// Creates a child carrying only its line number, registers it with createComponent, and
    /// returns that same instance so the caller can set further fields on it.
    /// </summary>
    public ResourceLine CreateResourceLine(long p_resourceLineNumber) {
        ResourceLine newBde = new ResourceLine(p_resourceLineNumber);
            createComponent(newBde);
        return newBde;
    }
    /// <summary>
    /// Same as the keyed overload, but the child's line number stays unset because the internal
    /// constructor is used.
    /// </summary>
    public ResourceLine CreateResourceLine() {
        ResourceLine newBde = new ResourceLine();
            createComponent(newBde);
        return newBde;
    }
    /// <summary>
    /// Builds a fresh key-only ResourceLine rather than looking up an existing one, hands it to
    /// changeComponent, and returns it for the caller to fill in.
    /// </summary>
    public ResourceLine ChangeResourceLine(long p_resourceLineNumber) {
        ResourceLine newBde = new ResourceLine(p_resourceLineNumber);
        changeComponent(newBde);
        return newBde;
    }
    /// <summary>
    /// Deletes by key: only the line number identifies the child here, since a new key-only
    /// instance is what gets passed on.
    /// </summary>
    public void DeleteResourceLine(long p_resourceLineNumber) {
        deleteComponent(new ResourceLine(p_resourceLineNumber));
    }
    /// <summary>
    /// Passes a caller-held child instance to deleteExistingComponent instead of building one from
    /// a key.
    /// </summary>
    public void DeleteResourceLine(ResourceLine componentToDelete) {
        deleteExistingComponent(componentToDelete);
    }
    public string GetActivityGroupCode() {
        return getStringValue(1);
    }

    public void SetActivityGroupCode( string value) {
        setStringValue(1, value);
    }
 
    public bool HasActivityGroupCode() {
        return hasValue(1);
    }

    public void UnsetActivityGroupCode() {
        unsetValue(1);
    }
    public string GetActivityType() {
        return getStringValue(2);
    }

    public void SetActivityType( string value) {
        setStringValue(2, value);
    }
 
    public bool HasActivityType() {
        return hasValue(2);
    }

    public void UnsetActivityType() {
        unsetValue(2);
    }
    /// <summary>
    /// checklistCode is an integer limited to 3 digits, so its largest value under the facet is
    /// 999.
    /// </summary>
    public long GetChecklistCode() {
        return getLongValue(3);
    }

    public void SetChecklistCode( long value) {
        setLongValue(3, value);
    }
 
    public bool HasChecklistCode() {
        return hasValue(3);
    }

    public void UnsetChecklistCode() {
        unsetValue(3);
    }
    public string GetCoverageTypeCode() {
        return getStringValue(4);
    }

    public void SetCoverageTypeCode( string value) {
        setStringValue(4, value);
    }
 
    public bool HasCoverageTypeCode() {
        return hasValue(4);
    }

    public void UnsetCoverageTypeCode() {
        unsetValue(4);
    }
    public string GetDescription() {
        return getStringValue(5);
    }

    public void SetDescription( string value) {
        setStringValue(5, value);
    }
 
    public bool HasDescription() {
        return hasValue(5);
    }

    public void UnsetDescription() {
        unsetValue(5);
    }
    /// <summary>
    /// Exposed as double. With totalDigits 5 and fractionDigits 2, the facets allow values up to
    /// 999.99.
    /// </summary>
    public double GetInstallationDownTimePercentage() {
        return getDoubleValue(6);
    }

    public void SetInstallationDownTimePercentage( double value) {
        setDoubleValue(6, value);
    }
 
    public bool HasInstallationDownTimePercentage() {
        return hasValue(6);
    }

    public void UnsetInstallationDownTimePercentage() {
        unsetValue(6);
    }
    public string GetLaborRateCode() {
        return getStringValue(7);
    }

    public void SetLaborRateCode( string value) {
        setStringValue(7, value);
    }
 
    public bool HasLaborRateCode() {
        return hasValue(7);
    }

    public void UnsetLaborRateCode() {
        unsetValue(7);
    }
    public string GetMeasurement() {
        return getStringValue(8);
    }

    public void SetMeasurement( string value) {
        setStringValue(8, value);
    }
 
    public bool HasMeasurement() {
        return hasValue(8);
    }

    public void UnsetMeasurement() {
        unsetValue(8);
    }
    public string GetProblemCode() {
        return getStringValue(9);
    }

    public void SetProblemCode( string value) {
        setStringValue(9, value);
    }
 
    public bool HasProblemCode() {
        return hasValue(9);
    }

    public void UnsetProblemCode() {
        unsetValue(9);
    }
    /// <summary>
    /// The key field has no Has or Unset method, and its setter is private and called only from the
    /// public constructor. The minLength 1 facet in row 10 excludes an empty code.
    /// </summary>
    public string GetServiceActivityTemplateCode() {
        return getStringValue(10);
    }

    private void setServiceActivityTemplateCode( string value) {
        setStringValue(10, value);
    }
 
    public string GetServiceCenterCode() {
        return getStringValue(11);
    }

    public void SetServiceCenterCode( string value) {
        setStringValue(11, value);
    }
 
    public bool HasServiceCenterCode() {
        return hasValue(11);
    }

    public void UnsetServiceCenterCode() {
        unsetValue(11);
    }
    public string GetServiceCostItemCode() {
        return getStringValue(12);
    }

    public void SetServiceCostItemCode( string value) {
        setStringValue(12, value);
    }
 
    public bool HasServiceCostItemCode() {
        return hasValue(12);
    }

    public void UnsetServiceCostItemCode() {
        unsetValue(12);
    }
    public string GetSkill1Code() {
        return getStringValue(13);
    }

    public void SetSkill1Code( string value) {
        setStringValue(13, value);
    }
 
    public bool HasSkill1Code() {
        return hasValue(13);
    }

    public void UnsetSkill1Code() {
        unsetValue(13);
    }
    public string GetSkill2Code() {
        return getStringValue(14);
    }

    public void SetSkill2Code( string value) {
        setStringValue(14, value);
    }
 
    public bool HasSkill2Code() {
        return hasValue(14);
    }

    public void UnsetSkill2Code() {
        unsetValue(14);
    }
    public string GetSkill3Code() {
        return getStringValue(15);
    }

    public void SetSkill3Code( string value) {
        setStringValue(15, value);
    }
 
    public bool HasSkill3Code() {
        return hasValue(15);
    }

    public void UnsetSkill3Code() {
        unsetValue(15);
    }
    /// <summary>
    /// slackTime has totalDigits 8 and fractionDigits 2, so the facets allow up to 999999.99,
    /// returned as double.
    /// </summary>
    public double GetSlackTime() {
        return getDoubleValue(16);
    }

    public void SetSlackTime( double value) {
        setDoubleValue(16, value);
    }
 
    public bool HasSlackTime() {
        return hasValue(16);
    }

    public void UnsetSlackTime() {
        unsetValue(16);
    }
    public string GetSolutionCode() {
        return getStringValue(17);
    }

    public void SetSolutionCode( string value) {
        setStringValue(17, value);
    }
 
    public bool HasSolutionCode() {
        return hasValue(17);
    }

    public void UnsetSolutionCode() {
        unsetValue(17);
    }
    public string GetSpecificForItemCode() {
        return getStringValue(18);
    }

    public void SetSpecificForItemCode( string value) {
        setStringValue(18, value);
    }
 
    public bool HasSpecificForItemCode() {
        return hasValue(18);
    }

    public void UnsetSpecificForItemCode() {
        unsetValue(18);
    }
    public string GetSubContractorCode() {
        return getStringValue(19);
    }

    public void SetSubContractorCode( string value) {
        setStringValue(19, value);
    }
 
    public bool HasSubContractorCode() {
        return hasValue(19);
    }

    public void UnsetSubContractorCode() {
        unsetValue(19);
    }
    /// <summary>
    /// Unlike slackTime, the duration is held as a string of at most 24 characters, not as a
    /// number.
    /// </summary>
    public string GetTimeDuration() {
        return getStringValue(20);
    }

    public void SetTimeDuration( string value) {
        setStringValue(20, value);
    }
 
    public bool HasTimeDuration() {
        return hasValue(20);
    }

    public void UnsetTimeDuration() {
        unsetValue(20);
    }
 
    /// <summary>
    /// Only index 21, the ResourceLine component row, produces an iterator; every other index
    /// returns null.
    /// </summary>
    protected override BdeIterator _createComponentIterator(int index) {
        switch(index) {
            case 21: return new ResourceLineIterator();
        }
        return null;
    }

    /// <summary>
    /// An out-of-range row or facet index is caught and returned as null. Row 21 has two entries,
    /// so property 2 of that row yields null.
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
    /// With an empty sParentName, the result is
    /// "ServiceActivityTemplate_V2.serviceActivityTemplateCode;ServiceActivityTemplate_V2.ResourceLine.resourceLineNumber;".
    /// The child part is prefixed with this entity's own name, taken from row 0.
    /// </summary>
    internal static string _getPrimaryKeys(string sParentName) {
        string result = "";
        result += sParentName + SERVICEACTIVITYTEMPLATECODE + ";";
        result += ResourceLine._getPrimaryKeys(s_metaData[0][ITEM_NAME] + ".");
        return result;
    }
}
