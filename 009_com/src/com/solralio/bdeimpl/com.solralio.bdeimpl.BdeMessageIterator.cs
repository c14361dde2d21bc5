/*
 * Message iterator that builds a BdeMessage for each native element and exposes it through
 * IBdeMessageIterator.
 */
using com.solralio.bde;

namespace com.solralio.bdeimpl
{
	public  class BdeMessageIterator : BdeIterator, IBdeMessageIterator
	{


		public new bool hasMoreElements()
		{
			return base.hasMoreElements();
		}

		public virtual com.solralio.bde.IBdeMessage nextElement()
		{
			// The cast holds because _createBde below always builds a BdeMessage.
			return (IBdeMessage) _nextElement();
		}


		protected override BusinessDataEntity _createBde()
		{
			return new BdeMessage();
		}		
	}
}
