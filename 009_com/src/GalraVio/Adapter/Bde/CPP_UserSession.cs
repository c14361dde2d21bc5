/*
 * Wraps a native user session pointer hidden from COM; getImpl returns it as stored, and the
 * parameterless constructor is private.
 */
namespace GalraVio.Adapter.Bde
{
	[System.Runtime.InteropServices.ComVisible(false)]
	public class CPP_UserSession
	{
		private CPP_UserSession()
		{
		}

		private unsafe J_com_solralio_bdeimpl_generic_UserSession* m_impl;

		public unsafe J_com_solralio_bdeimpl_generic_UserSession* getImpl()
		{
			return m_impl;
		}
	}
}
