/*
 * Maps adapter failures onto the COM-visible BdeException family. reThrow logs the caught
 * exception and then throws the wrapper that matches its type. The communication and result
 * adapter exceptions become their own subclasses, and any other CPP_BdeException becomes a
 * BdeException around it. Every other exception becomes a BdeException built from its message
 * alone.
 */
using System;
using System.Runtime.InteropServices;

namespace com.solralio.bde
{
	/// <c>BdeException</c> This Exception is thrown when an error occurres during any BDE operation.
	[ComVisible(true)]
	public class BdeException : ApplicationException
{
	/// <summary>
	/// Initialize CPP exception
	/// </summary>
		internal BdeException(GalraVio.Adapter.Bde.CPP_BdeException ex) : base(ex.ToString())
		{
			m_impl = ex;
		}
		
	/// <summary>
	/// Initialize native exception
	/// </summary>
		internal BdeException(System.String message) : base(message)
		{
			m_impl = new GalraVio.Adapter.Bde.CPP_BdeException(message);
		}

		/// <summary>
		/// Every branch throws, so this never returns normally, and statements after a call to it
		/// in a catch block are never reached.
		/// </summary>
		internal static void  reThrow(System.Exception ex)
		{
			GalraVio.Adapter.Bde.CPP_Logger.message(ex.ToString());
			if (ex is GalraVio.Adapter.Bde.CPP_BdeCommunicationException)
			{
				throw new BdeCommunicationException(ex as GalraVio.Adapter.Bde.CPP_BdeCommunicationException);				
			}
			else if (ex is GalraVio.Adapter.Bde.CPP_BdeResultException)
			{
				throw new BdeResultException(ex as GalraVio.Adapter.Bde.CPP_BdeResultException);
			}
			else if (ex is GalraVio.Adapter.Bde.CPP_BdeException)
			{
				throw new BdeException(ex as GalraVio.Adapter.Bde.CPP_BdeException);
			}
			else
			{
				// Only the message text survives; the caught exception is not attached as the
				// inner exception.
				throw new BdeException(ex.Message);
			}			
		}

		private GalraVio.Adapter.Bde.CPP_BdeException m_impl;
	}
}
