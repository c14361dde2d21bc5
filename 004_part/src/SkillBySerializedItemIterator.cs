using GalraVio.Adapter.BdeImpl;

/// <summary>
/// Walks the serialized-item group records linked to a skill; the base class supplies each element
/// through _createBde.
/// </summary>
public class SkillBySerializedItemIterator : BdeIterator
{
    public SkillBySerializedItemIterator() : base()
    {
    }

    /// <summary>
    /// Returns the typed record so callers need not cast.
    /// </summary>
    public SkillBySerializedItem NextElement()
    {
        return (SkillBySerializedItem)_nextElement();
    }

    protected override BusinessDataEntity _createBde()
    {
    
        return new SkillBySerializedItem();
    }

}
