/*
 * Gives access to a list of messages through an iterator.
 */
using GalraVio.Adapter.BdeImpl;
namespace GalraVio.Adapter.Bde
{
	public interface IBdeMessageDetails
	{
		IBdeMessageIterator GetMessages();
	}
}
