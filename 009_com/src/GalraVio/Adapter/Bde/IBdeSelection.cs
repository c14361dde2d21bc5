/*
 * Adds attribute names to a selection, one per AddSelection call.
 */
using GalraVio.Adapter.BdeImpl;
namespace GalraVio.Adapter.Bde
{
	public interface IBdeSelection
	{
		void AddSelection(string selectionAttribute);
	}
}
