/*
 * Gives typed list, show and subscription calls for ServiceKit_V2, supplying the BdeManager base
 * with the entity name, key list and factories.
 */
using GalraVio.Adapter.BdeImpl;
using GalraVio.Adapter.Bde;

public class ServiceKit_V2Manager : BdeManager {

  public ServiceKit_V2Manager()
  {
  }

  public ServiceKit_V2Iterator  List()
  {
    // Passes -1 as the limit; the cast throws InvalidCastException if list returns another
    // iterator type.
    return (ServiceKit_V2Iterator)list(-1);
  }

  public ServiceKit_V2Iterator List(int maxNrOfObjects)
  {
    return (ServiceKit_V2Iterator)list(maxNrOfObjects);
  }

  public ServiceKit_V2 Show(
    string p_serviceKitCode
  )
  {
    // The entity passed to show has only its service kit code set.
    return (ServiceKit_V2)show( new ServiceKit_V2(p_serviceKitCode) );
  }

  public void   SubscribeEvent( IPublishControl publishControl )
  {
    // The cast throws InvalidCastException unless publishControl is also a BusinessDataEntity.
    _specific( (BusinessDataEntity)publishControl, "SubscribeEvent" );
  }

  public void   UnSubscribeEvent( IPublishControl publishControl )
  {
    _specific( (BusinessDataEntity)publishControl, "UnSubscribeEvent" );
  }

  public void   SubscribeList( IPublishControl publishControl )
  {
    _specific( (BusinessDataEntity)publishControl, "SubscribeList" );
  }

	protected override BusinessDataEntity _createBde() 
  {
		return new ServiceKit_V2();
	}

	protected override BdeIterator _createIterator() 
  {
		return new ServiceKit_V2Iterator();
	}

	protected override string _getBdeName() 
  {
		return "ServiceKit_V2";
	}

	protected override string _getPrimaryKeys() 
  {
    // Built on the first call and cached in a static field that all managers share.
    if(_primaryKeys == null) _primaryKeys = ServiceKit_V2._getPrimaryKeys("");	
    return _primaryKeys;
	}

  private static string _primaryKeys = null;

}
