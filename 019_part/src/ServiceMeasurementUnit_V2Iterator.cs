/// <summary>
/// Typed iterator: the base builds each element through _createBde, and NextElement casts it back
/// to the entity type.
/// </summary>
public class ServiceMeasurementUnit_V2Iterator : GalraVio.Adapter.BdeImpl.BdeIterator
{
  public ServiceMeasurementUnit_V2Iterator()
  {
  }

  public ServiceMeasurementUnit_V2 NextElement()
  {
    return (ServiceMeasurementUnit_V2)base._nextElement();
  }

  protected override GalraVio.Adapter.BdeImpl.BusinessDataEntity _createBde()
  {
    return new ServiceMeasurementUnit_V2();
  }
}
