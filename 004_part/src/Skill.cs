/*
 * Holds one Skill record whose properties and child components are addressed by index into a
 * static metadata table. Row 0 gives the item name, rows 1 and 2 describe the two string
 * properties, and row 3 declares the component collection. Property accessors pass an index to the
 * base class, and component methods build a keyed SkillBySerializedItem and hand it to base
 * create, change or delete calls.
 */
using System;
using GalraVio.Adapter.BdeImpl;

public class Skill : BusinessDataEntity
{
    /// <summary>
    /// Each index must equal the row position of its entry in s_metaData.
    /// </summary>
    private const int s_itemGlobalPosition = 0;
    private const int skillPropertyIndex = 1;
    private const int skillDescriptionPropertyIndex = 2;
    private const int SkillBySerializedItemComponentIndex = 3;

    /// <summary>
    /// Each row holds a name, then a type and its constraints.
    /// </summary>
    private static string[][] s_metaData =
    {
        new string[] { "Skill" },
        new string[] { "skill", "string", "maxLength:4", "minLength:1" },
        new string[] { "skillDescription", "string", "maxLength:30" },
        new string[] { "SkillBySerializedItem", "Comp" }
    };

    public static string _ALL_ = "Skill.*";
    public static string SKILL = "Skill.skill";
    public static string SKILLDESCRIPTION = "Skill.skillDescription";

// BDE Constructors 

    internal Skill() : base(s_metaData[s_itemGlobalPosition][ITEM_NAME])
    {
    }

    /// <summary>
    /// setSkill is private, so the skill key can only be set here.
    /// </summary>
    public Skill(string p_skill) : base(s_metaData[s_itemGlobalPosition][ITEM_NAME])
    {
        setSkill( p_skill );
    }

//Component methods 
    public SkillBySerializedItemIterator ListSkillBySerializedItem()
    {
        return (SkillBySerializedItemIterator)listComponents(SkillBySerializedItemComponentIndex);
    }

    public SkillBySerializedItem CreateSkillBySerializedItem(String p_serializedItemGroup)
    {
        SkillBySerializedItem comp = new SkillBySerializedItem(p_serializedItemGroup);
        base.createComponent(comp);
        return comp;
    }
    public SkillBySerializedItem CreateSkillBySerializedItem()
    {
        SkillBySerializedItem comp = new SkillBySerializedItem();
        base.createComponent(comp);
        return comp;
    }
    public SkillBySerializedItem ChangeSkillBySerializedItem(String p_serializedItemGroup)
    {
        SkillBySerializedItem comp = new SkillBySerializedItem(p_serializedItemGroup);
        base.changeComponent(comp);
        return comp;
    }

    /// <summary>
    /// Deletes by building a component that carries only the group key, unlike the overload below,
    /// which takes an instance the caller already holds.
    /// </summary>
    public void DeleteSkillBySerializedItem(String p_serializedItemGroup)
    {
        SkillBySerializedItem componentToDelete = new SkillBySerializedItem(p_serializedItemGroup);
        base.deleteComponent(componentToDelete);    
    }

    public void DeleteSkillBySerializedItem(SkillBySerializedItem componentToDelete)
    {
        base.deleteExistingComponent(componentToDelete);    
    }

// Property Accessor methods 

    public String GetSkill()
    {
        return getStringValue(skillPropertyIndex);
    }

    private void setSkill(String value) 
    {
        setStringValue(skillPropertyIndex, value);
    }
    public String GetSkillDescription()
    {
        return getStringValue(skillDescriptionPropertyIndex);
    }

    public void SetSkillDescription(String value) 
    {
        setStringValue(skillDescriptionPropertyIndex, value);
    }

    public bool HasSkillDescription()
    {
        return hasValue(skillDescriptionPropertyIndex);
    }

    public void UnsetSkillDescription()
    {
        unsetValue(skillDescriptionPropertyIndex);
    }


// private method overrides 

    protected override BdeIterator _createComponentIterator(int index)
    {
        switch(index)
        {
            case SkillBySerializedItemComponentIndex: return new SkillBySerializedItemIterator();
        }
        // Any index other than 3 has no component iterator, so null is returned.
        return null;

    }

    protected override String getMetaData(int ItemIndex, int ProperyIndex)
    {
        try
        {
            return s_metaData[ItemIndex][ProperyIndex];
        }
        catch (Exception)
        {
            // An index past a row's end returns null instead of throwing. For example,
            // getMetaData(0, 1) fails because row 0 has one entry.
            return null;
        }
    }

// BDE internal methods 

    internal static String _getPrimaryKeys(String sParentName)
    {
        String primaryKeys = "";
        // SKILL already contains "Skill.", so a parent name of "X." yields "X.Skill.skill;".
        primaryKeys += sParentName + SKILL + ";";
        // Component keys are prefixed with this item's name and a dot.
        primaryKeys += SkillBySerializedItem._getPrimaryKeys( s_metaData[s_itemGlobalPosition][ITEM_NAME] + ".");
        return primaryKeys;
    }
}
