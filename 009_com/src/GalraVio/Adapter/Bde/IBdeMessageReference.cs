/*
 * Reads the type and info strings of a message reference.
 */
using GalraVio.Adapter.BdeImpl;
namespace GalraVio.Adapter.Bde
{
	public interface IBdeMessageReference
	{
		string GetMessageReferenceInfo();
		string GetMessageReferenceType();
	}
}
