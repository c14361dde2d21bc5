/*
 * Gives typed list, lookup and subscription calls for ResponseTime_V2 over the base manager, which
 * gets from it the entity, iterator, name and a cached primary-key string.
 */
using System;
using GalraVio.Adapter.BdeImpl;
using GalraVio.Adapter.Bde;

public class ResponseTime_V2Manager : BdeManager
{
    static private String _primaryKeys = null;

	public ResponseTime_V2Manager() 
	{
	}
	
	public ResponseTime_V2Iterator List()
	{
		return (ResponseTime_V2Iterator)list(-1);
	}

	public ResponseTime_V2Iterator List(int maxNrOfObjects)
	{
		return (ResponseTime_V2Iterator)list(maxNrOfObjects);
	}
	/// <summary>
	/// Looks up by key by sending a blank entity carrying only the code.
	/// </summary>
	public ResponseTime_V2 Show(string p_responseTimeCode)
	{
		return (ResponseTime_V2)show(new ResponseTime_V2(p_responseTimeCode));
	}


	/// <summary>
	/// The cast throws InvalidCastException if publishControl is not a BusinessDataEntity.
	/// </summary>
	public void SubscribeEvent(IPublishControl publishControl)
	{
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

	protected override BusinessDataEntity _createBde() 
	{
		return new ResponseTime_V2();
	}

	protected override BdeIterator _createIterator() 
	{
		return new ResponseTime_V2Iterator();
	}

	protected override String _getBdeName() 
	{
		return "ResponseTime_V2";
	}

    /// <summary>
    /// Built on the first call with an empty parent prefix, then kept in the static field for all
    /// managers.
    /// </summary>
    protected override string _getPrimaryKeys()
    {
        if (_primaryKeys == null)
            _primaryKeys = ResponseTime_V2._getPrimaryKeys("");
        return _primaryKeys;
    }
}
