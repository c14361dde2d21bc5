/*
 * Keeps a native iterator pointer, hidden from COM, with no accessor.
 */
namespace GalraVio.Adapter.Bde
{
	[System.Runtime.InteropServices.ComVisible(false)]
	public class CPP_BdeProxyIterator
	{
		private unsafe J_com_solralio_bdeimpl_generic_BdeProxyIterator* m_impl;
	}
}
