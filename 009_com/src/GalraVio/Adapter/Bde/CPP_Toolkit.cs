/*
 * Keeps a native toolkit pointer out of COM and returns it unchanged from getImpl.
 */
namespace GalraVio.Adapter.Bde
{
	[System.Runtime.InteropServices.ComVisible(false)]
	public class CPP_Toolkit
	{
		public unsafe J_com_solralio_bdeimpl_generic_Toolkit* getImpl()
		{
			return m_impl;
		}

		private unsafe J_com_solralio_bdeimpl_generic_Toolkit* m_impl;
	}
}
