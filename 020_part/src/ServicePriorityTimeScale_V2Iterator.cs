/*
 * The base iterator builds empty entities through _createBde, and NextElement casts each element
 * it yields to the entity type.
 */
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

public class ServicePriorityTimeScale_V2Iterator : BdeIterator
{
    public ServicePriorityTimeScale_V2Iterator()
    {
    }

    public ServicePriorityTimeScale_V2 NextElement()
    {
        return (ServicePriorityTimeScale_V2)_nextElement();
    }

    protected override BusinessDataEntity _createBde()
    {
        return new ServicePriorityTimeScale_V2();
    }
}
