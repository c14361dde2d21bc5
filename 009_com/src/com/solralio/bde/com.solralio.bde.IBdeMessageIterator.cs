/*
 * Enumeration-style walk over messages: hasMoreElements tells whether nextElement has another
 * message.
 */
namespace com.solralio.bde
{
	public interface IBdeMessageIterator
	{		
		bool hasMoreElements();
		IBdeMessage nextElement();
	}
}
