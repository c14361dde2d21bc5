/*
 * Hides a native proxy manager pointer from COM and hands it out unchanged through getImpl.
 */
namespace GalraVio.Adapter.Bde
{
	[System.Runtime.InteropServices.ComVisible(false)]
	public class CPP_BdeProxyManager
	{
		public unsafe J_com_solralio_bdeimpl_generic_BdeProxyManager* getImpl()
		{
			return m_impl;
		}

		private unsafe J_com_solralio_bdeimpl_generic_BdeProxyManager* m_impl;
	}
}
