/*
 * COM-visible BdeException subtype that keeps the adapter communication exception it wraps in
 * m_impl.
 */
using System.Runtime.InteropServices;

namespace com.solralio.bde
{	
	[ComVisible(true)]
	public partial class BdeCommunicationException : BdeException
	{
		private GalraVio.Adapter.Bde.CPP_BdeCommunicationException m_impl;
	}
}
