/*
 * Defines a typed record for one service-setup entity on top of a base entity class that stores
 * values by numbered slot. A static table, built once in the static constructor, holds the entity
 * name in row 0 and each attribute's name, type and constraints in rows 1 to 12. Every accessor
 * passes the slot number that matches its row, so the row order and the numbers in the accessors
 * must change together. The introduction date is the only key: the public constructor sets it, and
 * _getPrimaryKeys builds the key string from its qualified name.
 */
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;
using System;

public class InitialServiceSetup_V2 : GalraVio.Adapter.BdeImpl.BusinessDataEntity
{
    /// <summary>
    /// Jagged table indexed as [row][column]. Row 0 holds one string, the entity name; rows 1 to 12
    /// hold the attribute name, its type, then zero or more constraint strings, so row lengths
    /// range from 2 (row 5) to 6 (row 9).
    /// </summary>
    private static string[][] s_metaData;

    // properties
    public static string _ALL_;
    /// <summary>
    /// Like _ALL_, these are filled in the static constructor as entity name, a dot and the
    /// attribute name; _ALL_ has an asterisk where the attribute name would be.
    /// </summary>
    public static string COSTCOMPONENTFORLABOR;
    public static string COSTCOMPONENTFORTRAVELCOSTS;
    public static string DEFAULTTASKFORTRAVEL;
    public static string DISTANCEUNITFORTRAVEL;
    public static string INTRODUCTIONDATE;
    public static string SKILL1CONDITION;
    public static string SKILL2CONDITION;
    public static string SKILL3CONDITION;
    public static string TRAVELCOSTMETHOD;
    public static string TRAVELCOSTSBYDISTANCEIMPLEMENTED;
    public static string TRAVELCOSTSBYTRAVELTIMEIMPLEMENTED;
    public static string TRAVELCOSTSPERORDERCONSOLIDATEDYESNO;


	/// <summary>
	/// Leaves every slot unset, including the introduction date. The iterator and manager use it
	/// through _createBde. The static constructor has already filled s_metaData before this base
	/// call reads it, and row 0 has a single element, the entity name.
	/// </summary>
	[System.Diagnostics.DebuggerNonUserCode]
    internal InitialServiceSetup_V2()
        :base(s_metaData[0][ITEM_NAME])
    {
    }

	/// <summary>
	/// Requires the introduction date because slot 5 is the key and has no public setter, Has or
	/// Unset method; this constructor is the only public way to give it a value.
	/// </summary>
	[System.Diagnostics.DebuggerNonUserCode]
    public InitialServiceSetup_V2(System.DateTime p_introductionDate)
        :base(s_metaData[0][ITEM_NAME])
    {
		setIntroductionDate(p_introductionDate);
    }


    // attribute get/set methods
    [System.Diagnostics.DebuggerNonUserCode]
    public string GetCostComponentForLabor()
    {
        // Slot 1 matches row 1 of s_metaData (costComponentForLabor, string, maxLength:8); each
        // Get, Set, Has and Unset group below uses the slot equal to its row.
        return getStringValue(1);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void SetCostComponentForLabor(string value)
    {
        // The maxLength:8 rule lives only in the metadata; this setter passes the string to the
        // base without checking its length.
        setStringValue(1, value);        
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public bool HasCostComponentForLabor()
    {
        return hasValue(1);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void UnsetCostComponentForLabor()
    {
        unsetValue(1);        
    }
    [System.Diagnostics.DebuggerNonUserCode]
    public string GetCostComponentForTravelCosts()
    {
        return getStringValue(2);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void SetCostComponentForTravelCosts(string value)
    {
        setStringValue(2, value);        
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public bool HasCostComponentForTravelCosts()
    {
        return hasValue(2);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void UnsetCostComponentForTravelCosts()
    {
        unsetValue(2);        
    }
    [System.Diagnostics.DebuggerNonUserCode]
    public string GetDefaultTaskForTravel()
    {
        return getStringValue(3);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void SetDefaultTaskForTravel(string value)
    {
        setStringValue(3, value);        
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public bool HasDefaultTaskForTravel()
    {
        return hasValue(3);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void UnsetDefaultTaskForTravel()
    {
        unsetValue(3);        
    }
    [System.Diagnostics.DebuggerNonUserCode]
    public string GetDistanceUnitForTravel()
    {
        // Slot 4's metadata limits it to 3 characters, unlike the 8 allowed for slots 1 to 3.
        return getStringValue(4);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void SetDistanceUnitForTravel(string value)
    {
        setStringValue(4, value);        
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public bool HasDistanceUnitForTravel()
    {
        return hasValue(4);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void UnsetDistanceUnitForTravel()
    {
        unsetValue(4);        
    }
    [System.Diagnostics.DebuggerNonUserCode]
    public System.DateTime GetIntroductionDate()
    {
        // Reads the key from slot 5; an instance made with the internal constructor has not set
        // it, so the result then depends on the base getDateTimeValue.
        return getDateTimeValue(5);
    }
	/// <summary>
	/// Private so that the key can be set only during construction.
	/// </summary>
	[System.Diagnostics.DebuggerNonUserCode]
    private void setIntroductionDate(System.DateTime value)
    {
        setDateTimeValue(5, value);        
    }
    [System.Diagnostics.DebuggerNonUserCode]
    public string GetSkill1Condition()
    {
        // Slots 6 to 8 declare the same two choices, desired or mandatory, in their metadata rows;
        // the setters pass any string through unchanged.
        return getStringValue(6);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void SetSkill1Condition(string value)
    {
        setStringValue(6, value);        
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public bool HasSkill1Condition()
    {
        return hasValue(6);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void UnsetSkill1Condition()
    {
        unsetValue(6);        
    }
    [System.Diagnostics.DebuggerNonUserCode]
    public string GetSkill2Condition()
    {
        return getStringValue(7);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void SetSkill2Condition(string value)
    {
        setStringValue(7, value);        
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public bool HasSkill2Condition()
    {
        return hasValue(7);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void UnsetSkill2Condition()
    {
        unsetValue(7);        
    }
    [System.Diagnostics.DebuggerNonUserCode]
    public string GetSkill3Condition()
    {
        return getStringValue(8);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void SetSkill3Condition(string value)
    {
        setStringValue(8, value);        
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public bool HasSkill3Condition()
    {
        return hasValue(8);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void UnsetSkill3Condition()
    {
        unsetValue(8);        
    }
    [System.Diagnostics.DebuggerNonUserCode]
    public string GetTravelCostMethod()
    {
        // Slot 9's metadata lists four choices: area, distance, none and zone.
        return getStringValue(9);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void SetTravelCostMethod(string value)
    {
        setStringValue(9, value);        
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public bool HasTravelCostMethod()
    {
        return hasValue(9);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void UnsetTravelCostMethod()
    {
        unsetValue(9);        
    }
    [System.Diagnostics.DebuggerNonUserCode]
    public string GetTravelCostsByDistanceImplemented()
    {
        // Slots 10 to 12 list an empty value besides yes and no, so an empty string is among the
        // declared choices for these three.
        return getStringValue(10);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void SetTravelCostsByDistanceImplemented(string value)
    {
        setStringValue(10, value);        
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public bool HasTravelCostsByDistanceImplemented()
    {
        return hasValue(10);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void UnsetTravelCostsByDistanceImplemented()
    {
        unsetValue(10);        
    }
    [System.Diagnostics.DebuggerNonUserCode]
    public string GetTravelCostsByTravelTimeImplemented()
    {
        return getStringValue(11);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void SetTravelCostsByTravelTimeImplemented(string value)
    {
        setStringValue(11, value);        
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public bool HasTravelCostsByTravelTimeImplemented()
    {
        return hasValue(11);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void UnsetTravelCostsByTravelTimeImplemented()
    {
        unsetValue(11);        
    }
    [System.Diagnostics.DebuggerNonUserCode]
    public string GetTravelCostsPerOrderConsolidatedYesNo()
    {
        return getStringValue(12);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void SetTravelCostsPerOrderConsolidatedYesNo(string value)
    {
        setStringValue(12, value);        
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public bool HasTravelCostsPerOrderConsolidatedYesNo()
    {
        return hasValue(12);
    }
	[System.Diagnostics.DebuggerNonUserCode]
    public void UnsetTravelCostsPerOrderConsolidatedYesNo()
    {
        unsetValue(12);        
    }


    [System.Diagnostics.DebuggerNonUserCode]
    protected override GalraVio.Adapter.BdeImpl.BdeIterator _createComponentIterator(int index)
    {
        // No component iterator is supplied for any index, since every slot here holds a string or
        // date value.
        return null;
    }

    [System.Diagnostics.DebuggerNonUserCode]
    protected override string getMetaData(int ItemIndex, int ProperyIndex)
    {
		try
		{
			// An index outside the jagged table, such as (5, 2) where row 5 has only two entries,
			// or (13, 0) past the last row, raises an exception. The catch turns it into null, so
			// callers see null for a missing entry instead of an error.
			return s_metaData[ItemIndex][ProperyIndex];
		}
		catch (Exception)
		{
			return null;
		}
    }

    [System.Diagnostics.DebuggerNonUserCode]
    internal static string _getPrimaryKeys(string sParentName)
    {
        string keyBuff = "";
        // With sParentName "" this yields "InitialServiceSetup_V2.introductionDate;", the form the
        // manager caches. A non-empty parent name is prepended with no separator, and the key ends
        // with a semicolon.
        keyBuff += sParentName + INTRODUCTIONDATE + ";";
        return keyBuff;
    }
	 
    [System.Diagnostics.DebuggerNonUserCode]
    static InitialServiceSetup_V2()
    {
		// Runs once, before the first instance is created or any static member is used, so
		// s_metaData and the name strings are ready when a constructor's base call reads row 0.
		string[][] metaData = new string[13][];
		metaData[0] = new string[]{@"InitialServiceSetup_V2"};
		metaData[1] = new string[]{@"costComponentForLabor", @"string", @"maxLength:8"};
		metaData[2] = new string[]{@"costComponentForTravelCosts", @"string", @"maxLength:8"};
		metaData[3] = new string[]{@"defaultTaskForTravel", @"string", @"maxLength:8"};
		metaData[4] = new string[]{@"distanceUnitForTravel", @"string", @"maxLength:3"};
		metaData[5] = new string[]{@"introductionDate", @"dateTime"};
		metaData[6] = new string[]{@"skill1Condition", @"string", @"enumeration:desired", @"enumeration:mandatory"};
		metaData[7] = new string[]{@"skill2Condition", @"string", @"enumeration:desired", @"enumeration:mandatory"};
		metaData[8] = new string[]{@"skill3Condition", @"string", @"enumeration:desired", @"enumeration:mandatory"};
		metaData[9] = new string[]{@"travelCostMethod", @"string", @"enumeration:area", @"enumeration:distance", @"enumeration:none", @"enumeration:zone"};
		metaData[10] = new string[]{@"travelCostsByDistanceImplemented", @"string", @"enumeration:", @"enumeration:yes", @"enumeration:no"};
		metaData[11] = new string[]{@"travelCostsByTravelTimeImplemented", @"string", @"enumeration:", @"enumeration:yes", @"enumeration:no"};
		metaData[12] = new string[]{@"travelCostsPerOrderConsolidatedYesNo", @"string", @"enumeration:", @"enumeration:yes", @"enumeration:no"};
	    // The table is assigned to s_metaData only after all 13 rows are filled, so the static
	    // field never points at a partly built table.
	    s_metaData = metaData;
		_ALL_ = @"InitialServiceSetup_V2.*";
		COSTCOMPONENTFORLABOR = @"InitialServiceSetup_V2.costComponentForLabor";
		COSTCOMPONENTFORTRAVELCOSTS = @"InitialServiceSetup_V2.costComponentForTravelCosts";
		DEFAULTTASKFORTRAVEL = @"InitialServiceSetup_V2.defaultTaskForTravel";
		DISTANCEUNITFORTRAVEL = @"InitialServiceSetup_V2.distanceUnitForTravel";
		INTRODUCTIONDATE = @"InitialServiceSetup_V2.introductionDate";
		SKILL1CONDITION = @"InitialServiceSetup_V2.skill1Condition";
		SKILL2CONDITION = @"InitialServiceSetup_V2.skill2Condition";
		SKILL3CONDITION = @"InitialServiceSetup_V2.skill3Condition";
		TRAVELCOSTMETHOD = @"InitialServiceSetup_V2.travelCostMethod";
		TRAVELCOSTSBYDISTANCEIMPLEMENTED = @"InitialServiceSetup_V2.travelCostsByDistanceImplemented";
		TRAVELCOSTSBYTRAVELTIMEIMPLEMENTED = @"InitialServiceSetup_V2.travelCostsByTravelTimeImplemented";
		TRAVELCOSTSPERORDERCONSOLIDATEDYESNO = @"InitialServiceSetup_V2.travelCostsPerOrderConsolidatedYesNo";

    }
}
