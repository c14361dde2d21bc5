/*
 * Exposes a message reference's type and its accompanying info as strings.
 */
namespace com.solralio.bde
{
	public interface IBdeMessageReference
	{
		string getMessageReferenceInfo();

		string getMessageReferenceType();
	}
}
