/*
 * Gives typed access to listing, looking up and event subscription for service tasks, casting the
 * base manager's results to this entity and its iterator and supplying the factories, name and key
 * paths the base asks for.
 */
using GalraVio.Adapter.BdeImpl;
using GalraVio.Adapter.Bde;

/// <summary>
/// Manager
/// </summary>

public class ServiceTask_V2Manager : BdeManager
{
  public ServiceTask_V2Manager()
  {
  }


  public ServiceTask_V2Iterator List()
  {
    return (ServiceTask_V2Iterator)base.list(-1);
  }
  public ServiceTask_V2Iterator List(int maxNrOfObjects)
  {
    return (ServiceTask_V2Iterator)base.list(maxNrOfObjects);
  }

  /// <summary>
  /// Builds an entity holding only the key to pass to the base lookup.
  /// </summary>
  public ServiceTask_V2 Show(string p_serviceTaskCode)
  {    
    return (ServiceTask_V2)base.show(new ServiceTask_V2(p_serviceTaskCode));
  }

  public void SubscribeEvent(IPublishControl publishControl)
  {
    // The cast throws InvalidCastException if the control is not a BusinessDataEntity.
    base._specific((BusinessDataEntity)publishControl, "SubscribeEvent");
  }

  public void UnSubscribeEvent(IPublishControl publishControl)
  {
    base._specific((BusinessDataEntity)publishControl, "UnSubscribeEvent");
  }

  public void SubscribeList(IPublishControl publishControl)
  {
    base._specific((BusinessDataEntity)publishControl, "SubscribeList");
  }
  protected override BusinessDataEntity _createBde()
  {
    return new ServiceTask_V2();
  }

  protected override BdeIterator _createIterator()
  {
    return new ServiceTask_V2Iterator();
  }

  protected override string _getBdeName()
  {
    return "ServiceTask_V2";
  }

  private static string _primaryKeys = null;
  protected override string _getPrimaryKeys()
  {
    // Key paths are built once and cached in a static field shared by all managers of this type.
    if(_primaryKeys == null)
      _primaryKeys = ServiceTask_V2._getPrimaryKeys("");
    return _primaryKeys;
  }

}
