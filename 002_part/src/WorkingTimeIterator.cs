using GalraVio.Adapter.BdeImpl;

/// <summary>
/// Business Data Entity - Iterator class - for BDE Calendar_v2  
/// </summary>
public class WorkingTimeIterator : BdeIterator {
    public WorkingTimeIterator() : base(){
    }

    /// <summary>
    /// return the next element of the itertor
    /// </summary>
    public WorkingTime NextElement() {
        // The cast holds only because _createBde below supplies WorkingTime instances.
        return (WorkingTime)_nextElement(); 
    }

    /// <summary>
    /// Uses the internal WorkingTime constructor, so the entry starts without a key until filled.
    /// </summary>
    protected override BusinessDataEntity _createBde() {
        return new WorkingTime();
    }
}
