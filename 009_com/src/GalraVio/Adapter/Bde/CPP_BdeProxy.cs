/*
 * Holds a native proxy pointer out of COM's reach and returns it unchanged from getImpl.
 */
namespace GalraVio.Adapter.Bde
{
	[System.Runtime.InteropServices.ComVisible(false)]
	public class CPP_BdeProxy
	{
		public unsafe J_com_solralio_bdeimpl_generic_BdeProxy* getImpl()
		{
			return m_impl;
		}

		private unsafe J_com_solralio_bdeimpl_generic_BdeProxy* m_impl;
	}
}
