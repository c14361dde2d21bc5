/*
 * Holds one response-time record with ten string or long fields, all described by a metadata table
 * whose row numbers are also the value indexes every accessor passes to the base class. Each field
 * except the code has get, set, has and unset methods that forward to the base class's indexed
 * storage. The code itself is set only through the public constructor. getMetaData serves the
 * table by row and column, and _getPrimaryKeys builds the key string the manager uses.
 */
using System;
using GalraVio.Adapter.BdeImpl;

public class ResponseTime_V2 : BusinessDataEntity
{
	/// <summary>
	/// Row 0 holds only the entity name, and each later row is name, type, then constraints. A
	/// row's position is the index given to getStringValue, getLongValue, hasValue and unsetValue,
	/// so inserting or reordering rows shifts every accessor after it. Rows differ in length:
	/// description has four entries, calendarUsedForReactionTime three.
	/// </summary>
	private static String[][] s_metaData = {
		new String[] {
			"ResponseTime_V2"},
		new String[] {
			"calendarUsedForReactionTime",
			"string",
			"maxLength:9"},
		new String[] {
			"calendarUsedForResponseTime",
			"string",
			"maxLength:9"},
		new String[] {
			"description",
			"string",
			"maxLength:30",
			"minLength:1"},
		new String[] {
			"reactionDuration",
			"string",
			"maxLength:24"},
		new String[] {
			"responseTimeCode",
			"string",
			"maxLength:3"},
		new String[] {
			"responseTimeDefinitionMethod",
			"string",
			"maxLength:24"},
		new String[] {
			"solutionFinishDuration",
			"string",
			"maxLength:24"},
		new String[] {
			"solutionFinishInBusinessDays",
			"long",
			"totalDigits:3"},
		new String[] {
			"solutionStartDuration",
			"string",
			"maxLength:24"},
		new String[] {
			"solutionStartInBusinessDays",
			"long",
			"totalDigits:3"} };

	/// <summary>
	/// Each qualified name is the entity name, a dot and the field name from its metadata row;
	/// _ALL_ puts * in place of a field.
	/// </summary>
	public static String _ALL_ = "ResponseTime_V2.*";
	public static String CALENDARUSEDFORREACTIONTIME = "ResponseTime_V2.calendarUsedForReactionTime";
	public static String CALENDARUSEDFORRESPONSETIME = "ResponseTime_V2.calendarUsedForResponseTime";
	public static String DESCRIPTION = "ResponseTime_V2.description";
	public static String REACTIONDURATION = "ResponseTime_V2.reactionDuration";
	public static String RESPONSETIMECODE = "ResponseTime_V2.responseTimeCode";
	public static String RESPONSETIMEDEFINITIONMETHOD = "ResponseTime_V2.responseTimeDefinitionMethod";
	public static String SOLUTIONFINISHDURATION = "ResponseTime_V2.solutionFinishDuration";
	public static String SOLUTIONFINISHINBUSINESSDAYS = "ResponseTime_V2.solutionFinishInBusinessDays";
	public static String SOLUTIONSTARTDURATION = "ResponseTime_V2.solutionStartDuration";
	public static String SOLUTIONSTARTINBUSINESSDAYS = "ResponseTime_V2.solutionStartInBusinessDays"; 

	/// <summary>
	/// Row 0 has a single entry, so ITEM_NAME must select that entry; this key-less constructor
	/// serves the iterator and manager factories.
	/// </summary>
	internal ResponseTime_V2() : base(s_metaData[0][ITEM_NAME])
	{
	}
	
	public ResponseTime_V2(String p_responseTimeCode) : base(s_metaData[0][ITEM_NAME]) 
	{
		setResponseTimeCode(p_responseTimeCode);
	}

	public String GetCalendarUsedForReactionTime()
	{
		return getStringValue(1);
	}

	public void SetCalendarUsedForReactionTime(String value)
	{
		setStringValue(1, value);
	}

	public bool HasCalendarUsedForReactionTime()
	{
		return hasValue(1);
	}

	public void UnsetCalendarUsedForReactionTime()
	{
		 unsetValue(1);
	}


	public String GetCalendarUsedForResponseTime()
	{
		return getStringValue(2);
	}

	public void SetCalendarUsedForResponseTime(String value)
	{
		setStringValue(2, value);
	}

	public bool HasCalendarUsedForResponseTime()
	{
		return hasValue(2);
	}

	public void UnsetCalendarUsedForResponseTime()
	{
		 unsetValue(2);
	}


	public String GetDescription()
	{
		return getStringValue(3);
	}

	public void SetDescription(String value)
	{
		setStringValue(3, value);
	}

	public bool HasDescription()
	{
		return hasValue(3);
	}

	public void UnsetDescription()
	{
		 unsetValue(3);
	}


	public String GetReactionDuration()
	{
		return getStringValue(4);
	}

	public void SetReactionDuration(String value)
	{
		setStringValue(4, value);
	}

	public bool HasReactionDuration()
	{
		return hasValue(4);
	}

	public void UnsetReactionDuration()
	{
		 unsetValue(4);
	}


	public String GetResponseTimeCode()
	{
		return getStringValue(5);
	}

	/// <summary>
	/// Private and called only from the constructor, so the code is fixed once an instance exists;
	/// it has no Has or Unset pair.
	/// </summary>
	void setResponseTimeCode(String value)
	{
		setStringValue(5, value);
	}


	public String GetResponseTimeDefinitionMethod()
	{
		return getStringValue(6);
	}

	public void SetResponseTimeDefinitionMethod(String value)
	{
		setStringValue(6, value);
	}

	public bool HasResponseTimeDefinitionMethod()
	{
		return hasValue(6);
	}

	public void UnsetResponseTimeDefinitionMethod()
	{
		 unsetValue(6);
	}


	public String GetSolutionFinishDuration()
	{
		return getStringValue(7);
	}

	public void SetSolutionFinishDuration(String value)
	{
		setStringValue(7, value);
	}

	public bool HasSolutionFinishDuration()
	{
		return hasValue(7);
	}

	public void UnsetSolutionFinishDuration()
	{
		 unsetValue(7);
	}


	/// <summary>
	/// Long fields use getLongValue and setLongValue at their row index, and the table declares
	/// totalDigits:3 for them.
	/// </summary>
	public long GetSolutionFinishInBusinessDays()
	{
		return getLongValue(8);
	}

	public void SetSolutionFinishInBusinessDays(long value)
	{
		setLongValue(8, value);
	}

	public bool HasSolutionFinishInBusinessDays()
	{
		return hasValue(8);
	}

	public void UnsetSolutionFinishInBusinessDays()
	{
		 unsetValue(8);
	}


	public String GetSolutionStartDuration()
	{
		return getStringValue(9);
	}

	public void SetSolutionStartDuration(String value)
	{
		setStringValue(9, value);
	}

	public bool HasSolutionStartDuration()
	{
		return hasValue(9);
	}

	public void UnsetSolutionStartDuration()
	{
		 unsetValue(9);
	}


	public long GetSolutionStartInBusinessDays()
	{
		return getLongValue(10);
	}


	public void SetSolutionStartInBusinessDays(long value)
	{
		setLongValue(10, value);
	}

	public bool HasSolutionStartInBusinessDays()
	{
		return hasValue(10);
	}

	public void UnsetSolutionStartInBusinessDays()
	{
		 unsetValue(10);
	}

	/// <summary>
	/// Returns null for any index, since every field here is a plain string or long rather than a
	/// nested list.
	/// </summary>
	protected override BdeIterator _createComponentIterator(int index)
	{
		return null;
	}

	protected override String getMetaData(int ItemIndex, int ProperyIndex)
	{
		// Any out-of-range row or column is caught and yields null: getMetaData(3, 3) returns
		// "minLength:1", but getMetaData(1, 3) overruns that three-entry row and returns null.
		try
		{
			return s_metaData[ItemIndex][ProperyIndex];
		}
		catch (Exception )
		{
		}
		return null;
	}

    /// <summary>
    /// Appends the qualified code name and a semicolon to the parent prefix; with "" the result is
    /// "ResponseTime_V2.responseTimeCode;".
    /// </summary>
    internal static String _getPrimaryKeys(String sParentName)
    {
        String sPK = "";
        sPK += sParentName + RESPONSETIMECODE + ";";
        return sPK;
    }
}
