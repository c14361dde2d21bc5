/*
 * Collects attribute names into a selection that BdeManager.setSelection accepts.
 */
namespace com.solralio.bde
{
	public interface IBdeSelection
	{		
		void addSelection(string selectionAttribute);				
	}
}
