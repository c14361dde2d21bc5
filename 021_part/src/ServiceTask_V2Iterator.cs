/*
 * Iterates service task results, letting the base iterator work with entities made by _createBde
 * and casting each one back.
 */
using GalraVio.Adapter.BdeImpl;
using GalraVio.Adapter.Bde;

/// <summary>
/// Iterator
/// </summary>

public class ServiceTask_V2Iterator : BdeIterator
{
  public ServiceTask_V2Iterator()
  {
  }

  public ServiceTask_V2 NextElement()
  {
    return (ServiceTask_V2)_nextElement();
  }

  protected override BusinessDataEntity _createBde()
  {
    return new ServiceTask_V2();
  }
}
