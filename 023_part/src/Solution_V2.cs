/*
 * Defines a record type whose five string fields the base entity class stores by position, with
 * s_metaData describing each field at that same position. The solution code serves as the key and
 * can only be set through the constructor.
 */
using System;
using GalraVio.Adapter.BdeImpl;

public class Solution_V2 : BusinessDataEntity {

	/// <summary>
	/// Row 0 holds the entity name. Rows 1 to 5 each list a field name, its type and its
	/// constraints, and a row's position is the index that the accessors below pass to the base
	/// class.
	/// </summary>
	private static String[][] s_metaData = new String[][]{
		new String[] {"Solution_V2"},
		new String[] {"defaultDuration", "string","maxLength:24"},
		new String[] {"description", "string","maxLength:30","minLength:1"},
		new String[] {"solutionCode", "string","maxLength:10","minLength:1"},
		new String[] {"usedAsActualSolution", "string","enumeration:no","enumeration:yes"},
		new String[] {"usedAsExpectedSolution", "string","enumeration:no","enumeration:yes"}
	};
	 
	public static String _ALL_ = "Solution_V2.*";
	public static String DEFAULTDURATION = "Solution_V2.defaultDuration";
	public static String DESCRIPTION = "Solution_V2.description";
	public static String SOLUTIONCODE = "Solution_V2.solutionCode";
	public static String USEDASACTUALSOLUTION = "Solution_V2.usedAsActualSolution";
	public static String USEDASEXPECTEDSOLUTION = "Solution_V2.usedAsExpectedSolution";

	/// <summary>
	/// Internal, so only code in this assembly, such as the iterator and manager factories, can
	/// create an instance without a solution code.
	/// </summary>
	internal Solution_V2() : base(s_metaData[0][ITEM_NAME]) {}

	public Solution_V2(String p_solutionCode) : base(s_metaData[0][ITEM_NAME])
	{
		setSolutionCode(p_solutionCode);
	}

	public String GetDefaultDuration()
	{
		return getStringValue(1);
	}

	public void SetDefaultDuration(String value)
	{
		setStringValue(1, value);
	}

	public bool HasDefaultDuration()
	{
		return hasValue(1);
	}

	public void UnsetDefaultDuration()
	{
		unsetValue(1);
	}


	public String GetDescription()
	{
		return getStringValue(2);
	}

	public void SetDescription(String value)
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


	public String GetSolutionCode()
	{
		return getStringValue(3);
	}

	/// <summary>
	/// Private, so the key cannot be changed through public members after construction.
	/// </summary>
	private void setSolutionCode(String value)
	{
		setStringValue(3, value);
	}


	public String GetUsedAsActualSolution()
	{
		return getStringValue(4);
	}

	public void SetUsedAsActualSolution(String value)
	{
		setStringValue(4, value);
	}

	public bool HasUsedAsActualSolution()
	{
		return hasValue(4);
	}

	public void UnsetUsedAsActualSolution()
	{
		unsetValue(4);
	}


	public String GetUsedAsExpectedSolution()
	{
		return getStringValue(5);
	}

	public void SetUsedAsExpectedSolution(String value)
	{
		setStringValue(5, value);
	}

	public bool HasUsedAsExpectedSolution()
	{
		return hasValue(5);
	}

	public void UnsetUsedAsExpectedSolution()
	{
		unsetValue(5);
	}


	protected override BdeIterator _createComponentIterator(int index)
	{
		return null;
	}


	/// <summary>
	/// Out-of-range indices land in the catch and return null. For example, row 1 has three
	/// entries, so (1, 3) returns null instead of throwing.
	/// </summary>
	protected override String getMetaData(int ItemIndex, int ProperyIndex)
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
	/// Builds the key list as prefix, qualified name, then a semicolon, so an empty prefix yields
	/// "Solution_V2.solutionCode;".
	/// </summary>
	internal static String _getPrimaryKeys(String sParentName)
	{
		String sRet = "";
		sRet += sParentName + SOLUTIONCODE + ";";
		return sRet;
	}
}
