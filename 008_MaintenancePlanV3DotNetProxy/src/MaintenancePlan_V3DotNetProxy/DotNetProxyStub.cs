/*
 * Declares an empty public class with only a parameterless constructor.
 */
namespace MaintenancePlan_V3DotNetProxy {
    public class DotNetProxyStub {         
	public DotNetProxyStub () {}   
    }
}
