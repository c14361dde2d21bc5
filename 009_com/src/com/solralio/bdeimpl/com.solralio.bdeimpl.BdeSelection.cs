/*
 * Wraps a native selection so attribute names can be added and later handed to
 * BdeManager.setSelection through getImpl.
 */
using System;
using com.solralio.bde;

namespace com.solralio.bdeimpl
{
	public  class BdeSelection : IBdeSelection
	{
		GalraVio.Adapter.Bde.CPP_BdeSelection m_impl;


		internal GalraVio.Adapter.Bde.CPP_BdeSelection getImpl()
		{
			return m_impl;
		}

		public BdeSelection(){}

		/// <summary>
		/// Toolkit.createBdeSelection uses this constructor to attach the native selection; the
		/// public one leaves m_impl unset.
		/// </summary>
		internal BdeSelection(GalraVio.Adapter.Bde.CPP_BdeSelection p_impl)
		{
			m_impl = p_impl;
		}

		public virtual void addSelection(string selectionAttr)
		{
			try
			{
				// Each call adds one attribute name to the native selection; errors go to reThrow.
				m_impl.addSelection(selectionAttr);
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}
	}
}
