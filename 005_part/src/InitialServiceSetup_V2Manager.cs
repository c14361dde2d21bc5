/*
 * Typed manager that lists InitialServiceSetup_V2 entities, fetches one by introduction date and
 * forwards subscribe operations by name to _specific. It also supplies the entity name, blank
 * entity, iterator and cached key string.
 */
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

public class InitialServiceSetup_V2Manager : GalraVio.Adapter.BdeImpl.BdeManager
{
	private static string _primaryKeys = null;

    public InitialServiceSetup_V2Manager()
        : base()
    {
    }

    public InitialServiceSetup_V2Iterator List()
    {
        // Passes -1 as the maximum count, unlike the overload that takes a caller's limit.
        return (InitialServiceSetup_V2Iterator)base.list(-1);
    }

    public InitialServiceSetup_V2Iterator List(int maxNrOfObjects)
    {
        return (InitialServiceSetup_V2Iterator)base.list(maxNrOfObjects);
    }

    public InitialServiceSetup_V2 Show( System.DateTime p_introductionDate )
    {
        // Builds a key-only entity holding just the date and hands it to base.show as the lookup.
        return (InitialServiceSetup_V2)base.show( new InitialServiceSetup_V2(p_introductionDate));
    }

    public void SubscribeEvent(IPublishControl publishControl)
    {
        // The cast throws InvalidCastException when publishControl is not a BusinessDataEntity.
        _specific((BusinessDataEntity)publishControl, "SubscribeEvent");
    }

    public void UnSubscribeEvent(IPublishControl publishControl)
    {
        _specific((BusinessDataEntity)publishControl, "UnSubscribeEvent");
    }

    public void SubscribeList(IPublishControl publishControl)
    {
        _specific((BusinessDataEntity)publishControl, "SubscribeList");
    }


    protected override GalraVio.Adapter.BdeImpl.BusinessDataEntity _createBde()
    {
        return new InitialServiceSetup_V2();
    }

    protected override GalraVio.Adapter.BdeImpl.BdeIterator _createIterator()
    {
        return new InitialServiceSetup_V2Iterator();
    }

    protected override  string _getBdeName()
    {
        return "InitialServiceSetup_V2";
    }

    protected override string _getPrimaryKeys()
    {
		// Computed once and kept in a static field shared by every manager; the value is
		// "InitialServiceSetup_V2.introductionDate;".
		if (_primaryKeys==null)
			_primaryKeys = InitialServiceSetup_V2._getPrimaryKeys("");
        return _primaryKeys;
    }
}
