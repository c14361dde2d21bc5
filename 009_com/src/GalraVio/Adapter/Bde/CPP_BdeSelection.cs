/*
 * Wraps a native selection pointer hidden from COM; getImpl returns it as stored, and the
 * parameterless constructor is private.
 */
namespace GalraVio.Adapter.Bde
{
	[System.Runtime.InteropServices.ComVisible(false)]
	public class CPP_BdeSelection
	{
		private CPP_BdeSelection()
		{
		}

		private unsafe J_com_solralio_bdeimpl_generic_BdeSelectionImpl* m_impl;

		public unsafe J_com_solralio_bdeimpl_generic_BdeSelectionImpl* getImpl()
		{
			return m_impl;
		}
	}
}
