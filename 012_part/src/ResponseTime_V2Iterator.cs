/*
 * Typed iterator: casts base elements to ResponseTime_V2 and creates blank instances through
 * _createBde.
 */
using GalraVio.Adapter.BdeImpl;

public class ResponseTime_V2Iterator : BdeIterator
{
	public ResponseTime_V2Iterator() 
	{
	}

	public ResponseTime_V2 NextElement()
	{
		return (ResponseTime_V2)_nextElement();
	}

	protected override BusinessDataEntity _createBde() 
	{
		return new ResponseTime_V2();
	}
}
