/*
 * A typed iterator whose base gets blank instances from _createBde, with NextElement casting each
 * element it returns.
 */
using GalraVio.Adapter.BdeImpl;

public class Solution_V2Iterator : BdeIterator {

	public Solution_V2Iterator() : base() {}
	
	public Solution_V2 NextElement() {return (Solution_V2) base._nextElement(); }

	protected override BusinessDataEntity _createBde() {return new Solution_V2();}
}
