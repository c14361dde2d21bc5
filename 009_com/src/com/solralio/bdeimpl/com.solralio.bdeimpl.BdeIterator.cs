/*
 * Base for iterators over entities backed by a native proxy iterator. setImpl must attach the
 * native iterator before hasMoreElements or _nextElement is called. Each _nextElement wraps the
 * next native proxy in a new entity from the subclass's _createBde.
 */
using System;
using GalraVio.Adapter.Bde;
using com.solralio.bde;

namespace com.solralio.bdeimpl
{
	public  abstract class BdeIterator 
	{
		private GalraVio.Adapter.Bde.CPP_BdeProxyIterator m_impl;

		protected abstract BusinessDataEntity _createBde();
		

		internal void setImpl(GalraVio.Adapter.Bde.CPP_BdeProxyIterator p_impl)
		{
			m_impl = p_impl;
		}


		public bool hasMoreElements()
		{
			bool retVal;
			try
			{
				retVal = m_impl.hasMoreElements();
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
				// Reached only if reThrow returns; the loop then sees no more elements.
				retVal = false;
			}
			return retVal;
		}

		public BusinessDataEntity _nextElement()
		{
			try
			{
				CPP_BdeProxy impl = m_impl.nextProxyElement();

				// A new wrapper per element, so entities handed out earlier keep their own
				// proxies.
				BusinessDataEntity result = _createBde();
				result.setImpl(impl);

				return result;
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return null;					
		}
	}
}
