/*
 * Iterates ServiceKit_V2 entities, creating blank ones through the internal constructor.
 */
using GalraVio.Adapter.BdeImpl;

public class ServiceKit_V2Iterator : BdeIterator {

  public ServiceKit_V2Iterator()
  {
  }

  public ServiceKit_V2 NextElement()
  {
    return (ServiceKit_V2)_nextElement();
  }

  protected override BusinessDataEntity _createBde()
  {
    return new ServiceKit_V2();
  }

}
