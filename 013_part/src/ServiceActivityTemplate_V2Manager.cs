/*
 * Top-level access to templates. List and Show call the base list and show, and the overrides
 * supply the typed entity, iterator, entity name and key string. Show passes a key-only template
 * built from the code. The subscribe methods hand the control, cast to BusinessDataEntity, to
 * _specific along with an operation name.
 */
using GalraVio.Adapter.BdeImpl;
using GalraVio.Adapter.Bde;

public class ServiceActivityTemplate_V2Manager : BdeManager  {

    /// <summary>
    /// Static cache shared by all manager instances, filled on the first _getPrimaryKeys call. The
    /// key string does not depend on instance state.
    /// </summary>
    private static string _primaryKeys = null;

    public ServiceActivityTemplate_V2Manager() : base() {}

    public void SubscribeEvent(IPublishControl publishControl) {
        // The cast throws InvalidCastException if publishControl is a non-null object that is not
        // a BusinessDataEntity.
        _specific((BusinessDataEntity)publishControl, "SubscribeEvent");
    }

    public void UnSubscribeEvent(IPublishControl publishControl) {
        _specific((BusinessDataEntity)publishControl, "UnSubscribeEvent");
    }

    public ServiceActivityTemplate_V2Iterator List() {
        // Passes -1 as the count; the overload below passes the caller's maxNrOfObjects unchanged.
        return (ServiceActivityTemplate_V2Iterator)list(-1);
    }

    public ServiceActivityTemplate_V2Iterator List(int maxNrOfObjects) {
        return (ServiceActivityTemplate_V2Iterator)list(maxNrOfObjects);
    }

    public ServiceActivityTemplate_V2 Show(string p_serviceActivityTemplateCode) {
        return (ServiceActivityTemplate_V2)show(new ServiceActivityTemplate_V2(p_serviceActivityTemplateCode));
    }

    public void SubscribeList(IPublishControl publishControl) {
        _specific((BusinessDataEntity)publishControl, "SubscribeList");
    }
    protected override BusinessDataEntity _createBde() {

        return new ServiceActivityTemplate_V2();
    }
 
    protected override BdeIterator _createIterator() {

        return new ServiceActivityTemplate_V2Iterator();
    }
 
    protected override string _getBdeName() {

        return "ServiceActivityTemplate_V2";
    }

    protected override string _getPrimaryKeys() {

        if (_primaryKeys == null)
            _primaryKeys = ServiceActivityTemplate_V2._getPrimaryKeys("");
 
        return _primaryKeys;
    }
}
