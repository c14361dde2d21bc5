/*
 * Forward iteration: call HasMoreElements before each NextElement call.
 */
using GalraVio.Adapter.BdeImpl;
namespace GalraVio.Adapter.Bde
{
	public interface IBdeMessageIterator
	{
		bool HasMoreElements();
		IBdeMessage NextElement();
	}
}
