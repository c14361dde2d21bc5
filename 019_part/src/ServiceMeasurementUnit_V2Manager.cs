using System.Collections.Generic;

public class ServiceMeasurementUnit_V2Manager : GalraVio.Adapter.BdeImpl.BdeManager
{
  /// <summary>
  /// Cached on first use; the key string never changes, so a repeated build is harmless.
  /// </summary>
  private static string _primaryKeys = null;

  public ServiceMeasurementUnit_V2Manager() : 
      base()
  {
  }

  ///<summary>Subscribes to the <c>ServiceMeasurementUnit_V2</c> BDE which identifies the businessObject model.</summary>
  public void SubscribeEvent(GalraVio.Adapter.Bde.IPublishControl publishControl)
  {
    // The cast throws InvalidCastException if the control is not a BusinessDataEntity.
    base._specific(((GalraVio.Adapter.BdeImpl.BusinessDataEntity)publishControl), "SubscribeEvent");
  }

  ///<summary>Unsubscribes to the <c>ServiceMeasurementUnit_V2</c> BDE which identifies the businessObject model.</summary>
  public void UnSubscribeEvent(GalraVio.Adapter.Bde.IPublishControl publishControl)
  {
    base._specific(((GalraVio.Adapter.BdeImpl.BusinessDataEntity)publishControl), "UnSubscribeEvent");
  }

  /// <summary>Run default iterator in any direction.</summary>
  public ServiceMeasurementUnit_V2Iterator List()
  {
    // -1 passes no limit on the number of objects.
    return (ServiceMeasurementUnit_V2Iterator)base.list(-1);
  }

  /// <summary>Run default iterator in any direction for maxNrOfObjects.</summary>
  public ServiceMeasurementUnit_V2Iterator List(int maxNrOfObjects)
  {
    return (ServiceMeasurementUnit_V2Iterator)base.list(maxNrOfObjects);
  }

  public ServiceMeasurementUnit_V2 Show(string p_measurementUnitCode)
  {
    // Builds a key-only instance with the code set and leaves the lookup to the base class.
    return (ServiceMeasurementUnit_V2)base.show(new ServiceMeasurementUnit_V2(p_measurementUnitCode));
  }

  ///<summary>Subscribes to the <c>ServiceMeasurementUnit_V2</c> BDE which identifies the lists model.</summary>
  public void SubscribeList(GalraVio.Adapter.Bde.IPublishControl publishControl)
  {
    base._specific(((GalraVio.Adapter.BdeImpl.BusinessDataEntity)publishControl), "SubscribeList");
  }

  protected override GalraVio.Adapter.BdeImpl.BusinessDataEntity _createBde()
  {
    return new ServiceMeasurementUnit_V2();
  }

  protected override GalraVio.Adapter.BdeImpl.BdeIterator _createIterator()
  {
    return new ServiceMeasurementUnit_V2Iterator();
  }

  protected override string _getBdeName()
  {
    // Must match the name in row 0 of the entity metadata.
    return "ServiceMeasurementUnit_V2";
  }

  protected override string _getPrimaryKeys()
  {
    if (_primaryKeys == null)
      _primaryKeys = ServiceMeasurementUnit_V2._getPrimaryKeys("");
    return _primaryKeys;
  }
}
