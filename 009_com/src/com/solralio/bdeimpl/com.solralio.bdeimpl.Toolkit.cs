/*
 * Concrete BdeToolkit, created once by BdeToolkit.getDefaultToolkit. It holds one native
 * CPP_Toolkit and wraps each native object it creates in the matching managed class: UserSession,
 * BdeFilter or BdeSelection. createPublishControl instead builds its PublishControl from the
 * consumer name without the native toolkit. Every error goes to BdeException.reThrow. If reThrow
 * returns, the factory methods return null, and the constructor leaves m_impl null.
 */
using System;
using GalraVio.Adapter.Bde;


namespace com.solralio.bdeimpl
{
	public class Toolkit : com.solralio.bde.BdeToolkit
	{
		CPP_Toolkit m_impl;

		public Toolkit()
		{
			try
			{			
				// All later factory calls depend on this native toolkit, so a failure here affects
				// every create method.
				m_impl = new CPP_Toolkit();
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}


		public override com.solralio.bde.IUserSession createUserSession(string sUser, string sPassword)
		{
			com.solralio.bde.IUserSession us = null;	

			try
			{
				// The credentials are passed unchanged to the native toolkit, and the native
				// session it returns is wrapped.
				us = new UserSession(m_impl.createUserSession(sUser, sPassword));
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return us;
		}

		public override com.solralio.bde.IUserSession createUserSession()
		{
			com.solralio.bde.IUserSession us = null;			
			try
			{
				// Same wrapping as the overload above, with no credentials passed.
				us = new UserSession(m_impl.createUserSession());
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return us;
		}


		public override com.solralio.bde.IBdeFilter createBdeFilter()
		{
			com.solralio.bde.IBdeFilter bdeFilter = null;

			try
			{
				// The native filter wrapped here is what BdeManager.setFilter later unwraps
				// through BdeFilter.getImpl.
				bdeFilter = new com.solralio.bdeimpl.BdeFilter(m_impl.createBdeFilter());
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return bdeFilter;
		}

		public override com.solralio.bde.IBdeSelection createBdeSelection()
		{
			com.solralio.bde.IBdeSelection bdeSelection = null;
			try
			{
				// Uses BdeSelection's internal constructor, so the result carries the native
				// selection that BdeManager.setSelection needs.
				bdeSelection = new BdeSelection(m_impl.createBdeSelection());
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return bdeSelection;
		}

		public override com.solralio.bde.IPublishControl createPublishControl(string eventConsumer)
		{
			com.solralio.bde.IPublishControl publishControl = null;
			try
			{								
				// eventConsumer goes to the PublishControl constructor, not to the native toolkit.
				publishControl = new com.solralio.bdeimpl.PublishControl(eventConsumer);
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return publishControl;
		}

	}
}
