/*
 * Base manager for one kind of business data entity. It builds a native CPP_BdeProxyManager from
 * the subclass's primary keys and entity name, then forwards configuration, queries and show,
 * create, change, delete and specific operations to it. Subclasses supply _createBde and
 * _createIterator, so results come back as their own wrapper types. Entities, filters and
 * selections cross over as native handles via getImpl. Native errors go to BdeException.reThrow;
 * where a value is expected and reThrow returns, false, 0 or null is returned.
 */
using GalraVio.Adapter.Bde;
using System;

namespace com.solralio.bdeimpl
{
	public  abstract class BdeManager
	{

		protected   CPP_BdeProxyManager m_impl;

		protected abstract BusinessDataEntity _createBde();
		protected abstract BdeIterator _createIterator();

		protected abstract string _getBdeName();
		protected abstract string _getPrimaryKeys();

		/// <summary>
		/// Values accepted by supportsProcessingScope, passed to the native manager unchanged.
		/// </summary>
		public const int PROCESSING_SCOPE_REQUEST = 0;
		public const int PROCESSING_SCOPE_BDE = 1;
		public const int PROCESSING_SCOPE_BDE_COMPONENT = 2;
		public const int PROCESSING_SCOPE_NOT_APPLICABLE = 3;


		public BdeManager()
		{		
			try
			{
				// _getPrimaryKeys and _getBdeName are virtual calls made from the base
				// constructor. They run before the derived constructor body, so overrides must not
				// rely on fields that body sets.
				m_impl = new CPP_BdeProxyManager(_getPrimaryKeys(), _getBdeName());
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}


		public void initialize(string backendComponentName)
		{	
			try
			{
				m_impl.initialize(backendComponentName);
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}

		public void setTimeOut(Int64 milliseconds)
		{
			try
			{
				// The cast keeps only the low 32 bits in an unchecked context. For example,
				// 3,000,000,000 ms becomes -1,294,967,296.
				m_impl.setTimeOut((int)milliseconds);
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}
	
		public Int64 getTimeOut()
		{
			Int64 retVal;
			try
			{
				retVal = m_impl.getTimeOut();
			}
			catch (Exception ex)
			{				
				com.solralio.bde.BdeException.reThrow(ex);
				retVal = 0;
			}
			return retVal;
		}

		public int getIteratorFetchSize()
		{
			int retVal;
			try
			{
				retVal = m_impl.getIteratorFetchSize();
			}
			catch (Exception ex)
			{				
				com.solralio.bde.BdeException.reThrow(ex);
				retVal = 0;
			}
			return retVal;
		}

		public void setIteratorFetchSize(int iteratorSize)
		{
			try
			{
				m_impl.setIteratorFetchSize(iteratorSize);
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}

		public void ping()
		{
			try
			{
				m_impl.ping();
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}

		public void close()
		{
			try
			{
				m_impl.close();
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}

		public void setFilter(com.solralio.bde.IBdeFilter filter)
		{		
			try
			{
				// Only a BdeFilter from Toolkit.createBdeFilter has a native filter. Any other
				// filter, or null, makes the as-cast give null, and the resulting
				// NullReferenceException goes to reThrow.
				m_impl.setFilter((filter as BdeFilter).getImpl());
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}

		public com.solralio.bde.IBdeFilter getFilter()
		{
			return null;
		}

		public void setSelection(com.solralio.bde.IBdeSelection selection)
		{
			try
			{				
				// Same rule as setFilter: only a BdeSelection carrying a native selection gets
				// through.
				m_impl.setSelection((selection as BdeSelection).getImpl());
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}

		public com.solralio.bde.IBdeSelection getSelection()
		{
			return null;
		}

		public bool hasInformation()
		{
			bool retVal;
			try
			{
				retVal = m_impl.hasInformation();
                return retVal;
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return false;
		}

		public void clearInformation()
		{
			try
			{
				m_impl.clearInformation();
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}

		public com.solralio.bde.IBdeMessageIterator getInformation()
		{
			BdeMessageIterator impl ;
			try
			{					
				// The iterator must be given the native information list before it is returned,
				// because its hasMoreElements reads that list.
				impl = new BdeMessageIterator();				
				impl.setImpl(m_impl.getInformation());
				return impl;
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return null;
		}


		public bool supportsProcessingScope(int pProcessingScope)
		{
			bool retVal;
			try
			{
				retVal =  m_impl.supportsProcessingScope(pProcessingScope);
				return retVal;
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return false;
		}
		public bool supportsReferentialIntegrity()
		{
			bool retVal;
			try
			{
				retVal =  m_impl.supportsReferentialIntegrity();
				return retVal;
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return false;
		}


		public void automaticReferences(bool pAutomaticReference)
		{
			try
			{
				m_impl.automaticReferences(pAutomaticReference);
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}


		/// <summary>
		/// Creates the reference of the given bde.
		/// </summary>
		public void createReference(BusinessDataEntity bde)
		{		
			try
			{
				m_impl.createReference(bde.getImpl());
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}

		/// <summary>
		/// Deletes the reference of the given bde.
		/// </summary>
		public void deleteReference(BusinessDataEntity bde)
		{		
			try
			{
				m_impl.deleteReference(bde.getImpl());
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}

		public BdeIterator list(int maxNrOfObjects)
		{
			BdeIterator iter;
			BdeIterator retVal;
			try
			{				
				 // The native iterator reads through this manager's native proxy, at most
				 // maxNrOfObjects entities, of the type named by _getBdeName.
				 CPP_BdeProxyIterator impl = new CPP_BdeProxyIterator(m_impl, maxNrOfObjects, _getBdeName());

				// The subclass chooses the iterator type, so elements come back as its own entity
				// wrappers.
				iter = _createIterator();
				iter.setImpl(impl);
	
				return iter;
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
				retVal = null;
			}
			return retVal;
		}
		

		private void addToUserSession(CPP_UserSession us)
		{
			try
			{		
				m_impl.addToUserSession(us);
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}

		/// <summary>
		/// UserSession.addManager uses this to register the native manager with a native session.
		/// </summary>
		internal CPP_BdeProxyManager getImpl()
		{
			return m_impl;
		}

		public BusinessDataEntity show(BusinessDataEntity p_Bde)
		{
			BusinessDataEntity retVal;
			try
			{
				// The result is wrapped in a new entity from _createBde rather than in p_Bde. A
				// null p_Bde fails at getImpl and goes to reThrow.
				CPP_BdeProxy impl = m_impl.executeShow(p_Bde.getImpl());
	
				BusinessDataEntity Bde = _createBde();				
				Bde.setImpl(impl);
                
				return Bde;
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
				retVal = null;
			}
			return retVal;
		}
		public void create(BusinessDataEntity p_Bde)
		{
			try
			{			
				// create, change, _delete and _specific all pass only the entity's native proxy;
				// no managed state is kept here.
				m_impl.executeCreate(p_Bde.getImpl());
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}

		public void change(BusinessDataEntity p_Bde)
		{		
			try
			{
				m_impl.executeChange(p_Bde.getImpl());
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}

		public void _delete(BusinessDataEntity p_Bde)
		{
			try
			{		
				m_impl.executeDelete(p_Bde.getImpl());
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}
	

		public void _specific(BusinessDataEntity p_Bde, string methodName)
		{
			try
			{		
				// methodName is forwarded unchanged alongside the entity's native proxy.
				m_impl.executeSpecific(p_Bde.getImpl(),methodName);
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}		
	}
}
