/*
 * Iterates service type entities: the base class gets blank instances from _createBde, and
 * NextElement casts what _nextElement returns.
 */
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

public class ServiceType_V2Iterator : BdeIterator
{
	public ServiceType_V2Iterator()
	{
	}
	public ServiceType_V2 NextElement()
	{
		return (ServiceType_V2)_nextElement();
	}
	protected override BusinessDataEntity _createBde()
	{
		return new ServiceType_V2();
	}
}
