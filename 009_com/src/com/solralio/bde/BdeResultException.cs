using System;
using System.Runtime.InteropServices;

namespace com.solralio.bde
{	
	/// <c>BdeResultException</c> This Exception is thrown when an BDE standard result is sent.
	[ComVisible(true)]
	public partial class BdeResultException : BdeException
	{
		/// <summary>
		/// Returns the message representing the standard BDE result.
		/// </summary>
		public IBdeMessage getBdeMessage()
		{
			// Builds an empty message entity and attaches the native message to it, so the result
			// reads like any other entity.
			com.solralio.bdeimpl.BdeMessage message = new com.solralio.bdeimpl.BdeMessage();
			message.setImpl(m_impl.getBdeMessage());
			return message;
		}
		
		private GalraVio.Adapter.Bde.CPP_BdeResultException m_impl;
	}
}
