/*
 * Describes an entity with two string fields whose names, types and length limits sit in a
 * metadata table that the base class reads through getMetaData. Each accessor passes a field's row
 * number in that table (1 or 2) to the base value methods, so those numbers must match the row
 * order. The remaining-time field is set only by the public constructor and is the entity's sole
 * primary key.
 */
using System;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

public class ServicePriorityTimeScale_V2 : BusinessDataEntity
{
    /// <summary>
    /// Row 0 holds only the entity name. Each later row holds field name, type and length limits,
    /// and its row number is the index the accessors use.
    /// </summary>
    private static String[][] s_metaData =
    {
        new String[]{"ServicePriorityTimeScale_V2"}
        ,new String[]{
            "description", "string", "maxLength:30",
            "minLength:1",         }
        ,new String[]{
            "remainingTimeDurationForSolution", "string", "maxLength:24",
            "minLength:1",         }
    };

    /// <summary>
    /// Path for all children
    /// </summary>
    public static String _ALL_ = "ServicePriorityTimeScale_V2.*";
    /// <summary>
    /// Path for child description
    /// </summary>
    public static String DESCRIPTION = "ServicePriorityTimeScale_V2.description";

    /// <summary>
    /// Path for child remainingTimeDurationForSolution
    /// </summary>
    public static String REMAININGTIMEDURATIONFORSOLUTION = "ServicePriorityTimeScale_V2.remainingTimeDurationForSolution";

    /// <summary>
    /// Creates an empty instance that the iterator and manager fill in.
    /// </summary>
    internal ServicePriorityTimeScale_V2() : base(s_metaData[0][ITEM_NAME])
    {
    }

    public ServicePriorityTimeScale_V2(String p_remainingTimeDurationForSolution) : base(s_metaData[0][ITEM_NAME])
    {
        setRemainingTimeDurationForSolution(p_remainingTimeDurationForSolution);
    }

    // Get, Set and Has methods for value in children
    public String GetDescription()
    {
        return getStringValue(1);
    }

    public void SetDescription(String value)
    {
        setStringValue(1, value);
    }

    public bool HasDescription()
    {
        return hasValue(1);
    }

    public void UnsetDescription()
    {
        unsetValue(1);
    }
    public String GetRemainingTimeDurationForSolution()
    {
        return getStringValue(2);
    }


    /// <summary>
    /// Private, so outside code can set this field only through the public constructor.
    /// </summary>
    private void setRemainingTimeDurationForSolution(String value)
    {
        setStringValue(2, value);
    }

    protected override BdeIterator _createComponentIterator(int index)
    {
        // The metadata declares no nested component lists, so no iterator is made for any index.
        return null;
    }

    /// <summary>
    /// Any index outside the table returns null instead of throwing. For example, getMetaData(0, 1)
    /// gives null because row 0 has a single element.
    /// </summary>
    protected override String getMetaData(int ItemIndex, int ProperyIndex)
    {
        try
        {
            return s_metaData[ItemIndex][ProperyIndex];
        }
        catch (Exception)
        {
            return null;
        }
    }

    /// <summary>
    /// Prefixes the parent name to each key path and ends it with a semicolon. With "" the result
    /// is "ServicePriorityTimeScale_V2.remainingTimeDurationForSolution;".
    /// </summary>
    internal static String _getPrimaryKeys(String sParentName)
    {
        String sPrimaryKeys = "";

        sPrimaryKeys = sPrimaryKeys + sParentName + REMAININGTIMEDURATIONFORSOLUTION + ";";
        return sPrimaryKeys;
    }
}
