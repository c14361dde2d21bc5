/*
 * Managed user session wrapping the native CPP_UserSession returned by Toolkit.createUserSession.
 * Each method forwards to the native session and passes any exception to BdeException.reThrow.
 */
using System;
using com.solralio.bde;
using com.solralio.bdeimpl;
using GalraVio.Adapter.Bde;

namespace com.solralio.bdeimpl
{
	public class UserSession : IUserSession
	{
		private GalraVio.Adapter.Bde.CPP_UserSession m_impl;

		public UserSession(GalraVio.Adapter.Bde.CPP_UserSession us)
		{
			m_impl = us;
		}

		public virtual void addManager(BdeManager bdeManager)
		{
			try
			{
				// Registers the manager's native proxy manager with the native session. A null
				// bdeManager fails at getImpl and goes to reThrow.
				m_impl.addManager(bdeManager.getImpl());
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}


		public virtual void enableLicenseOverride(string Key)
		{
			try
			{
				m_impl.enableLicenseOverride(Key);
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}
		public virtual void enableLicenseOverrideWithId(string Key, int LicenseID)
		{
			try
			{
				// The key and license id are forwarded unchanged; the plain overload above sends
				// only the key.
				m_impl.enableLicenseOverrideWithId(Key, LicenseID);
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}

		public virtual string getUserName()
		{
			// Stays null if the native call fails and reThrow returns.
			string name = null;
			try
			{
				name = m_impl.getUserName();
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return name;
		}		
	}
}
