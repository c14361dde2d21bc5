/*
 * Gives typed access to service type records on top of the base manager: List and Show cast its
 * generic results, and the subscribe methods forward requests by name through _specific. The
 * overrides supply the entity name, fresh entities, iterators and the key list the base class
 * works with.
 */
using System;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

public class ServiceType_V2Manager : BdeManager
{
	public ServiceType_V2Manager()
	{
	}
	public void SubscribeEvent(IPublishControl publishControl)
	{
		// The cast throws InvalidCastException unless the control is also a BusinessDataEntity.
		base._specific((BusinessDataEntity)publishControl, "SubscribeEvent");
	}
	public void UnSubscribeEvent(IPublishControl publishControl)
	{
		base._specific((BusinessDataEntity)publishControl, "UnSubscribeEvent");
	}
	public ServiceType_V2Iterator List()
	{
		return (ServiceType_V2Iterator)list(-1);
	}
	public ServiceType_V2Iterator List(int maxNrOfObjects)
	{
		return (ServiceType_V2Iterator)list(maxNrOfObjects);
	}
	public ServiceType_V2 Show(String p_serviceTypeCode)
	{
		// Passes an entity holding only the key to the base show.
		return (ServiceType_V2)this.show(new ServiceType_V2(p_serviceTypeCode));
	}
	public void SubscribeList(IPublishControl publishControl)
	{
		_specific((BusinessDataEntity)publishControl, "SubscribeList");
	}

	protected override BusinessDataEntity _createBde()
	{
		return new ServiceType_V2();
	}
	protected override BdeIterator _createIterator()
	{
		return new ServiceType_V2Iterator();
	}
	protected override String _getBdeName()
	{
		return "ServiceType_V2";
	}
	/// <summary>
	/// Computed on first use from ServiceType_V2._getPrimaryKeys with an empty prefix, then shared
	/// by every manager instance.
	/// </summary>
	private static String _primaryKeys = null;

	protected override String _getPrimaryKeys()
	{
		if (_primaryKeys == null)
			_primaryKeys = ServiceType_V2._getPrimaryKeys("");
		return _primaryKeys;
	}
}
