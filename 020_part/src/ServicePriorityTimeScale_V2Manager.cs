/*
 * The manager supplies the base with the entity name, key list, and factories for empty entities
 * and iterators. The two List overloads differ only in the count they pass to the base list call.
 * Each subscribe method forwards to _specific with an operation name.
 */
using System;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

public class ServicePriorityTimeScale_V2Manager : BdeManager
{
    /// <summary>
    /// Static, so all managers share one key string built on first use.
    /// </summary>
    private static String _primaryKeys = null;

    public ServicePriorityTimeScale_V2Manager()
    {
    }

    public void SubscribeEvent(IPublishControl publishControl)
    {
        // The cast throws InvalidCastException if the control is not a BusinessDataEntity.
        _specific((BusinessDataEntity)publishControl, "SubscribeEvent");
    }

    public void UnSubscribeEvent(IPublishControl publishControl)
    {
        _specific((BusinessDataEntity)publishControl, "UnSubscribeEvent");
    }

    public ServicePriorityTimeScale_V2Iterator List()
    {
        // Passes -1 where the other overload passes the caller's count.
        return (ServicePriorityTimeScale_V2Iterator)list(-1);
    }

    public ServicePriorityTimeScale_V2Iterator List(int maxNrOfObjects)
    {
        return (ServicePriorityTimeScale_V2Iterator)list(maxNrOfObjects);
    }

    public void SubscribeList(IPublishControl publishControl)
    {
        _specific((BusinessDataEntity)publishControl, "SubscribeList");
    }

    protected override BusinessDataEntity _createBde()
    {
        return new ServicePriorityTimeScale_V2();
    }

    protected override BdeIterator _createIterator()
    {
        return new ServicePriorityTimeScale_V2Iterator();
    }

    protected override String _getBdeName()
    {
        return "ServicePriorityTimeScale_V2";
    }

    protected override String _getPrimaryKeys()
    {
        // Concurrent first calls may each build the string, but every build yields the same value.
        if (_primaryKeys == null)
        {
            _primaryKeys = ServicePriorityTimeScale_V2._getPrimaryKeys("");
        }
        return _primaryKeys;
    }
}
