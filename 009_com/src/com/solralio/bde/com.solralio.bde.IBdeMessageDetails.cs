/*
 * Gives access to the messages nested inside a message's details.
 */
namespace com.solralio.bde
{
	public interface IBdeMessageDetails
	{
		IBdeMessageIterator getMessages();
	}
}
