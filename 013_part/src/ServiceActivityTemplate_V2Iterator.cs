/*
 * Typed iterator over templates: _createBde supplies blank ServiceActivityTemplate_V2 entities,
 * and NextElement casts each base element.
 */
using GalraVio.Adapter.BdeImpl;
public class ServiceActivityTemplate_V2Iterator : BdeIterator {

    public ServiceActivityTemplate_V2Iterator() : base() { }
    
    public ServiceActivityTemplate_V2 NextElement() {
        return (ServiceActivityTemplate_V2)_nextElement();
    }

    protected override BusinessDataEntity _createBde() {

        return new ServiceActivityTemplate_V2();
    }
}
