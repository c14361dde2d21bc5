/*
 * Typed iterator over ResourceLine: _createBde supplies blank entities, and NextElement casts each
 * base element to ResourceLine.
 */
using GalraVio.Adapter.BdeImpl;
public class ResourceLineIterator : BdeIterator {

    public ResourceLineIterator() : base() { }
    
    public ResourceLine NextElement() {
        return (ResourceLine)_nextElement();
    }

    protected override BusinessDataEntity _createBde() {

        return new ResourceLine();
    }
}
