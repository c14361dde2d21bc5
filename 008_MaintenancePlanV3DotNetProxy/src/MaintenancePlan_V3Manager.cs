using System;
using System.Collections.Generic;
using GalraVio.Adapter.BdeImpl;
using GalraVio.Adapter.Bde;


// This class helps represent a set of MaintenancePlan_V3 BDE.
public class MaintenancePlan_V3Manager : BdeManager
{
    /// <summary>
    /// Cached once on first request and shared by all managers, since the key list is the same for
    /// every instance.
    /// </summary>
    private static string _primaryKeys = null;


    public MaintenancePlan_V3Manager() : base()
    {}

    public MaintenancePlan_V3Iterator List()
    {
        // A limit of -1 is passed when the caller gives none.
        return((MaintenancePlan_V3Iterator)this.list(-1));
    }
    
    public MaintenancePlan_V3Iterator List(int maxNrOfObjects)
    {
        return((MaintenancePlan_V3Iterator)this.list(maxNrOfObjects));
    }

    public MaintenancePlan_V3 Show(string p_activityTemplateCode, string p_installationClusterCode, long p_sequenceNumber)
    {
        // Builds a record holding only the key values and passes it as the lookup request for the
        // full record.
        return((MaintenancePlan_V3)((this.show(new MaintenancePlan_V3(p_activityTemplateCode, p_installationClusterCode, p_sequenceNumber)))));
    }
     
    public void SubscribeEvent(IPublishControl publishControl)
    {
        // The cast means the publish control passed in must also be a BusinessDataEntity, or the
        // call throws InvalidCastException.
        this._specific((BusinessDataEntity)publishControl, "SubscribeEvent");
    }
    
    public void UnSubscribeEvent(IPublishControl publishControl)
    {
        this._specific((BusinessDataEntity)publishControl, "UnSubscribeEvent");
    }
    
    public void SubscribeList(IPublishControl publishControl)
    {
        this._specific((BusinessDataEntity)publishControl, "SubscribeList");
    }

    protected override BusinessDataEntity 
	_createBde()
	{
	return(new MaintenancePlan_V3());
    }
    
    protected override BdeIterator
	_createIterator()
	{
        return(new MaintenancePlan_V3Iterator());
    }
    
    /// <summary>
    /// Override of the _getBdeName method.
    /// </summary>
    /// <returns> String containing the name of the BDE for this BdeManager
    /// </returns>
    protected override string _getBdeName() {
        return("MaintenancePlan_V3");
    }

    /// <summary>
    /// Override of the _getPrimaryKeys method.
    /// </summary>
    /// <returns> The set of primary keys for this BdeManager as a string.
    /// </returns>
    protected override string _getPrimaryKeys() {
        // The check and assignment are not locked, but concurrent callers can only compute the
        // same string, so a race does no harm.
        if (_primaryKeys == null) {
            _primaryKeys = MaintenancePlan_V3._getPrimaryKeys("");
        }
        return _primaryKeys;
    }    
}
