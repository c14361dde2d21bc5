/*
 * Wraps native proxy objects from com.solralio.bdeimpl in managed classes implementing the
 * GalraVio.Adapter.Bde interfaces, and sends every exception from a native call to
 * BdeException.reThrow. BdeIterator walks a native iterator and wraps each proxy in an entity made
 * by the subclass's _createBde; BdeMessageDetails hands out such an iterator for its messages.
 * Entities derived from BusinessDataEntity describe their slots in an s_metaData table read
 * through getMetaData, and their accessors pass row numbers of that table to base setters.
 */
using System;
using com.solralio.bdeimpl;
using GalraVio.Adapter.Bde;

namespace GalraVio.Adapter.BdeImpl
{
	/// <summary>
	/// Base for typed iterators over a native proxy iterator; setImpl must bind m_impl before
	/// HasMoreElements or _nextElement, as neither checks it for null.
	/// </summary>
	public abstract class BdeIterator
	{
		private CPP_BdeProxyIterator m_impl;

		abstract protected BusinessDataEntity _createBde();

		internal void setImpl(CPP_BdeProxyIterator p_impl)
		{
			m_impl = p_impl;
		}

		public bool HasMoreElements()
		{
			bool bRet;
			try
			{
				bRet = m_impl.hasMoreElements();
			}
			catch (global::System.Exception ex)
			{
				// The false below is returned only if reThrow comes back without throwing.
				BdeException.reThrow(ex);
				bRet = false;
			}
			return bRet;
		}

		public BusinessDataEntity _nextElement()
		{
			BusinessDataEntity bde = null;
			try
			{
				// The proxy is fetched before the wrapper is built, so a failing native call
				// leaves no half-bound wrapper behind.
				global::com.solralio.bdeimpl.CPP_BdeProxy tmp = m_impl.nextProxyElement();
				bde = _createBde();
				bde.setImpl(tmp);
				return bde;
			}
			catch (global::System.Exception ex)
			{
				BdeException.reThrow(ex);
			}
			return null;
		}
	}

	public class BdeMessageIterator : BdeIterator, GalraVio.Adapter.Bde.IBdeMessageIterator
	{
		public new bool HasMoreElements()
		{
			return base.HasMoreElements();
		}

		public virtual GalraVio.Adapter.Bde.IBdeMessage NextElement()
		{
			// Elements come from _createBde below, so each is a BdeMessage before the cast; a null
			// from _nextElement casts to null.
			return (GalraVio.Adapter.Bde.IBdeMessage)_nextElement();
		}

		override
			protected BusinessDataEntity _createBde()
		{
			return new BdeMessage();
		}
	}

	public class BdeSelection : GalraVio.Adapter.Bde.IBdeSelection
	{
		/// <summary>
		/// Stays null with the public constructor; only the internal constructor binds a native
		/// selection for AddSelection to use.
		/// </summary>
		private CPP_BdeSelection m_impl;

		internal CPP_BdeSelection getImpl()
		{
			return m_impl;
		}

		public BdeSelection()
		{
		}

		internal BdeSelection(CPP_BdeSelection p_impl)
		{
			m_impl = p_impl;
		}

		public virtual void AddSelection(string selectionAttr)
		{
			try
			{
				m_impl.addSelection(selectionAttr);
			}
			catch (global::System.Exception ex)
			{
				BdeException.reThrow(ex);
			}
		}
	}

	public class BdeMessageReference : BusinessDataEntity, GalraVio.Adapter.Bde.IBdeMessageReference
	{
		/// <summary>
		/// Row 0 names the entity; the reference accessors read no rows.
		/// </summary>
		string[,] s_metaData = { { "BdeMessageReference" } };

		public BdeMessageReference() : base("BdeMessageReference")
		{
		}

		public virtual string GetMessageReferenceType()
		{
			return null;
		}

		public virtual string GetMessageReferenceInfo()
		{
			return null;
		}

		/// <summary>
		/// There are no component rows, so no iterator is produced for any index.
		/// </summary>
		override
			protected BdeIterator _createComponentIterator(int index)
		{
			return null;
		}

		override
			protected string getMetaData(int ItemIndex, int ProperyIndex)
		{
			try
			{
				// Indices outside the table, such as [0,1] in this one-cell array, throw
				// IndexOutOfRangeException, which the catch turns into null.
				return s_metaData[ItemIndex, ProperyIndex];
			}
			catch (global::System.Exception)
			{
				return null;
			}
		}
	}

	public class BdeMessageDetails : BusinessDataEntity, GalraVio.Adapter.Bde.IBdeMessageDetails
	{
		/// <summary>
		/// Row 1 is the component holding the message list.
		/// </summary>
		string[,] s_metaData = { { "BdeMessageDetails", null }, { "BdeMessage", "Comp" } };

		public BdeMessageDetails() : base("BdeMessageDetails")
		{
		}

		/// <summary>
		/// Index 1 is the BdeMessage component row of s_metaData; the result of listComponents is
		/// cast to the message iterator interface.
		/// </summary>
		public virtual GalraVio.Adapter.Bde.IBdeMessageIterator GetMessages()
		{
			return (GalraVio.Adapter.Bde.IBdeMessageIterator)this.listComponents(1);
		}

		override
			protected BdeIterator _createComponentIterator(int index)
		{
			// Ignores index: the only component row holds messages, so each request gets a
			// BdeMessageIterator.
			return new BdeMessageIterator();
		}

		override
			protected string getMetaData(int ItemIndex, int ProperyIndex)
		{
			try
			{
				return s_metaData[ItemIndex, ProperyIndex];
			}
			catch (global::System.Exception)
			{
				return null;
			}
		}
	}

	public class PublishControl : BusinessDataEntity, GalraVio.Adapter.Bde.IPublishControl
	{
		/// <summary>
		/// Row number is the slot index the accessors pass to the base setters, column 1 the value
		/// kind; e.g. row 6, unionTimeout, is an int written by setIntValue(6, ...).
		/// </summary>
		string[,] s_metaData = {
			{ "PublishControl", null },
			{ "maxNumberOfObjects", "int" },
			{ "eventBatchSize", "int" },
			{ "eventConsumer", "string" },
			{ "destination", "string" },
			{ "union", "boolean" },
			{ "unionTimeout", "int" },
			{ "alternativeSorting", "boolean" } };

		/// <summary>
		/// The consumer goes into slot 3 at construction; no other member writes it.
		/// </summary>
		public PublishControl(string eventConsumer) : base("PublishControl")
		{
			setEventConsumer(eventConsumer);
		}

		public virtual void SetMaxNumberOfObjects(int value)
		{
			base.setIntValue(1, value);
		}

		public virtual bool HasMaxNumberOfObjects()
		{
			return base.hasValue(1);
		}

		public virtual void UnsetMaxNumberOfObjects()
		{
			base.unsetValue(1);
		}

		public virtual void SetAlternativeSorting()
		{
			// Only true is ever stored, so the flag is off by being unset rather than false.
			base.setBoolValue(7, true);
		}

		public virtual void UnsetAlternativeSorting()
		{
			base.unsetValue(7);
		}

		public virtual bool HasAlternativeSorting()
		{
			return base.hasValue(7);
		}

		public virtual void SetEventBatchSize(int value)
		{
			base.setIntValue(2, value);
		}

		public virtual bool HasEventBatchSize()
		{
			return base.hasValue(2);
		}

		public virtual void UnsetEventBatchSize()
		{
			base.unsetValue(2);
		}

		public virtual void SetDestination(string value)
		{
			base.setStringValue(4, value);
		}

		public virtual bool HasDestination()
		{
			return base.hasValue(4);
		}

		public virtual void UnsetDestination()
		{
			base.unsetValue(4);
		}

		public virtual void SetUnion()
		{
			base.setBoolValue(5, true);
		}

		public virtual void UnsetUnion()
		{
			base.unsetValue(5);
		}

		public virtual bool HasUnion()
		{
			return base.hasValue(5);
		}

		public virtual void SetUnionTimeout(int timeout)
		{
			// A negative timeout clears the slot: -1 calls unsetValue(6), while 0 stores 0 via
			// setIntValue(6, 0).
			if (timeout < 0)
			{
				//in order to unset timeout, send timeout as -1
				base.unsetValue(6);
			}
			else
			{
				base.setIntValue(6, timeout);
			}
		}

		public virtual bool HasUnionTimeout()
		{
			return base.hasValue(6);
		}

		public virtual void UnsetUnionTimeout()
		{
			base.unsetValue(6);
		}

		override
			protected string getMetaData(int ItemIndex, int ProperyIndex)
		{
			try
			{
				// Same null-on-out-of-range lookup as the other entities; e.g. [8,0] lies past the
				// eight rows and yields null.
				return s_metaData[ItemIndex, ProperyIndex];
			}
			catch (global::System.Exception)
			{
				return null;
			}
		}

		override
			protected BdeIterator _createComponentIterator(int index)
		{
			return null;
		}

		/// <summary>
		/// Slot 3 has no public setter; the constructor writes it.
		/// </summary>
		private void setEventConsumer(string value)
		{
			base.setStringValue(3, value);
		}
	}

	public class UserSession : GalraVio.Adapter.Bde.IUserSession
	{
		private CPP_UserSession m_impl;

		public UserSession(CPP_UserSession us)
		{
			m_impl = us;
		}

		public virtual void AddManager(BdeManager bdeManager)
		{
			try
			{
				// A null bdeManager throws inside the try here and so also goes to reThrow.
				m_impl.addManager(bdeManager.getImpl());
			}
			catch (global::System.Exception ex)
			{
				BdeException.reThrow(ex);
			}
		}
		public virtual void EnableLicenseOverride(string Key)
		{
			try
			{
				m_impl.enableLicenseOverride(Key);
			}
			catch (global::System.Exception ex)
			{
				BdeException.reThrow(ex);
			}
		}

		public virtual void EnableLicenseOverrideWithId(string Key, int LicenseID)
		{
			try
			{
				m_impl.enableLicenseOverrideWithId(Key, LicenseID);
			}
			catch (global::System.Exception ex)
			{
				BdeException.reThrow(ex);
			}
		}

		public virtual string GetUserName()
		{
			// Stays null, and is returned as such, if reThrow returns after a native failure.
			string userNameRet = null;
			try
			{
				userNameRet = m_impl.getUserName();
			}
			catch (global::System.Exception ex)
			{
				BdeException.reThrow(ex);
			}
			return userNameRet;
		}
	}

}
