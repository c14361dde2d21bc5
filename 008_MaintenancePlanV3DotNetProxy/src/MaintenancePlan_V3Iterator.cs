/*
 * Typed iterator over MaintenancePlan_V3 records: NextElement casts the base's next element, and
 * _createBde supplies blank instances.
 */
using GalraVio.Adapter.BdeImpl;

public class MaintenancePlan_V3Iterator : BdeIterator
{

    public MaintenancePlan_V3Iterator() :
	base()
    {}

    public MaintenancePlan_V3 NextElement()
    {
	return((MaintenancePlan_V3)(this._nextElement()));
    }

    protected override BusinessDataEntity _createBde()
    {
        return(new MaintenancePlan_V3());
    }
}
