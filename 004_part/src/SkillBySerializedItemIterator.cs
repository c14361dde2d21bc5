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
    /// Hides the base NextElement so callers get the typed record without casting.
    /// </summary>
    public new SkillBySerializedItem NextElement()
    {
        return (SkillBySerializedItem)_nextElement();
    }

    protected override BusinessDataEntity _createBde()
    {
    
        return new SkillBySerializedItem();
    }

}
