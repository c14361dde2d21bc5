/*
 * Read-only contract for one message. Each optional part (index, corrective action, help text,
 * help URI, details, reference) is paired with a has-method that tells whether it is present.
 * Code, source, text and type have no such check.
 */
namespace com.solralio.bde
{
	public interface IBdeMessage
	{
		string getMessageIndex();	
		bool hasMessageIndex();


		string getMessageCorrectiveAction();	
		bool hasMessageCorrectiveAction();


		string getMessageAdditionalHelpText();	
		bool hasMessageAdditionalHelpText();

		string getMessageAdditionalHelpURI();	
		bool hasMessageAdditionalHelpURI();

		/// <summary>
		/// Details lead to further messages through IBdeMessageDetails.getMessages.
		/// </summary>
		IBdeMessageDetails getMessageDetails();		
		bool hasMessageDetails();
		

		IBdeMessageReference getMessageReference();		
		bool hasMessageReference();

		string getMessageCode();

		string getMessageSource();
	
		string getMessageText();
	
		string getMessageType();

		string toString();
	}
}
