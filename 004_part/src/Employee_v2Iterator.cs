using GalraVio.Adapter.BdeImpl;

/// <summary>
/// Walks employee records; _createBde supplies the typed instance for each element.
/// </summary>
public class Employee_v2Iterator : BdeIterator
{
    public Employee_v2Iterator() : base()
    {
    }

    /// <summary>
    /// Returns the typed record so callers need not cast.
    /// </summary>
    public Employee_v2 NextElement()
    {
        return (Employee_v2)_nextElement();
    }

    protected override BusinessDataEntity _createBde()
    {
    
        return new Employee_v2();
    }

}
