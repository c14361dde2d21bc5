/*
 * Typed iterator over InitialServiceSetup_V2 entities: _createBde supplies a blank entity of this
 * type, and NextElement casts what the base returns.
 */
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

public class InitialServiceSetup_V2Iterator : GalraVio.Adapter.BdeImpl.BdeIterator
{
    public InitialServiceSetup_V2Iterator()
        : base()
    {
    }

	public InitialServiceSetup_V2 NextElement()
    {
		return (InitialServiceSetup_V2)base._nextElement();
    }
    
    protected override GalraVio.Adapter.BdeImpl.BusinessDataEntity _createBde()
    {        
        return new InitialServiceSetup_V2();        
    }
}
