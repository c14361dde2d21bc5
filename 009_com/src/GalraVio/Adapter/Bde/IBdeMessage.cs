/*
 * Reads the fields of one message. Optional parts come in Get/Has pairs, so callers test Has
 * before Get; code, source, text and type have no Has method and are read directly.
 */
using GalraVio.Adapter.BdeImpl;
namespace GalraVio.Adapter.Bde
{
	public interface IBdeMessage
	{
		string GetMessageIndex();
		bool HasMessageIndex();
		string GetMessageCorrectiveAction();
		bool HasMessageCorrectiveAction();
		string GetMessageAdditionalHelpText();
		bool HasMessageAdditionalHelpText();
		string GetMessageAdditionalHelpURI();
		bool HasMessageAdditionalHelpURI();
		IBdeMessageDetails GetMessageDetails();
		bool HasMessageDetails();
		IBdeMessageReference GetMessageReference();
		bool HasMessageReference();
		string GetMessageCode();
		string GetMessageSource();
		string GetMessageText();
		string GetMessageType();
		string ToString();
	}
}
