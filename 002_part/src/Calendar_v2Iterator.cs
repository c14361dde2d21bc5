using GalraVio.Adapter.BdeImpl;

/// <summary>
/// Business Data Entity - Iterator class - for BDE Calendar_v2  
/// </summary>
public class Calendar_v2Iterator : BdeIterator {
    public Calendar_v2Iterator() : base(){
    }

    /// <summary>
    /// return the next element of the itertor
    /// </summary>
    public Calendar_v2 NextElement() {
        // The cast holds only because _createBde below supplies Calendar_v2 instances. Keep the
        // two in step.
        return (Calendar_v2)_nextElement(); 
    }

    /// <summary>
    /// Builds an empty Calendar_v2 through the internal constructor, so it carries no key until
    /// filled.
    /// </summary>
    protected override BusinessDataEntity _createBde() {
        return new Calendar_v2();
    }
}
