/*
 * Managed shells around native objects. CPP_BdeProxy exposes its native proxy pointer through
 * getImpl. The three exception classes each derive directly from System.Exception, so a type test
 * for one never matches another, and the result exception keeps a native pointer.
 */
namespace com.solralio.bdeimpl
{
[System.Runtime.InteropServices.ComVisible(false)]
public partial class CPP_BdeProxy
{
	public unsafe com.solralio.bdeimpl.generic.BdeProxy* getImpl()
	{
		return m_impl;
	}
	private unsafe com.solralio.bdeimpl.generic.BdeProxy* m_impl;
} // class CPP_BdeProxy

[System.Runtime.InteropServices.ComVisible(false)]
public partial class CPP_BdeException : System.Exception
{
    private CPP_BdeException()
	{}
} // class CPP_BdeException

[System.Runtime.InteropServices.ComVisible(false)]
public partial class CPP_BdeCommunicationException : System.Exception
{
    private CPP_BdeCommunicationException()
    {}
} // class CPP_BdeCommunicationException

[System.Runtime.InteropServices.ComVisible(false)]
public partial class CPP_BdeResultException : System.Exception
{
  private CPP_BdeResultException()
  {}

  private unsafe com.solralio.bdeimpl.generic.BdeImplResultException* m_impl;

} // class CPP_BdeResultException

[System.Runtime.InteropServices.ComVisible(false)]
public partial class CPP_Logger
{
  private CPP_Logger()
  {}
} // class CPP_Logger
}
