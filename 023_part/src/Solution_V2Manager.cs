/*
 * Lists, fetches and subscribes to Solution_V2 records by delegating to the base manager and
 * casting the results. The overrides supply the entity name, the key list and the entity and
 * iterator factories.
 */
using System;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

public class Solution_V2Manager : BdeManager {

	public Solution_V2Manager() : base() {}

	/// <summary>
	/// Passes -1 as the limit, where the overload passes the caller's maximum.
	/// </summary>
	public Solution_V2Iterator List() {return (Solution_V2Iterator) base.list(-1);}

	public Solution_V2Iterator List(int maxNrOfObjects) {return (Solution_V2Iterator) base.list(maxNrOfObjects);}

	public Solution_V2 Show(String p_solutionCode) {
		// Looks the record up through a key-only entity built from the given code.
		return (Solution_V2) base.show(new Solution_V2(p_solutionCode));
	}

	public void SubscribeEvent(IPublishControl publishControl) {
		// The cast throws InvalidCastException when the control is not a BusinessDataEntity.
		base._specific(((BusinessDataEntity)publishControl), "SubscribeEvent");	
	}

	public void UnSubscribeEvent(IPublishControl publishControl) {
		base._specific(((BusinessDataEntity)publishControl), "UnSubscribeEvent");		
	}

	public void SubscribeList(IPublishControl publishControl) {
		base._specific(((BusinessDataEntity)publishControl), "SubscribeList");
	}
		
	protected override BusinessDataEntity _createBde() {return new Solution_V2();}

	protected override BdeIterator _createIterator() {return new Solution_V2Iterator();}

	protected override String _getBdeName() {return "Solution_V2";}

	protected override String _getPrimaryKeys() {
		// Computed on first use and cached in a static field shared by every manager, giving
		// "Solution_V2.solutionCode;".
		if (_primaryKeys == null)
			_primaryKeys = Solution_V2._getPrimaryKeys("");
    	return _primaryKeys;
	}
	private static String _primaryKeys = null;
}
