/*
 * Exposes the native proxy manager as a raw pointer; getImpl returns the stored pointer without
 * checking it.
 */
namespace com.solralio.bdeimpl
{
[System.Runtime.InteropServices.ComVisible(false)]
public partial class CPP_BdeProxyManager
{
	public unsafe com.solralio.bdeimpl.generic.BdeProxyManager* getImpl()
	{
		return m_impl;
	}
	private unsafe com.solralio.bdeimpl.generic.BdeProxyManager* m_impl;
} // class CPP_BdeProxyManager
}
