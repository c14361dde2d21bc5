/*
 * Scope levels with fixed numeric values, from Request (0) to NotApplicable (3).
 */
namespace GalraVio.Adapter.Bde
{
	public enum ProcessingScope
	{
		NotApplicable = 3,
		Component = 2,
		BDE = 1,
		Request = 0
	}
}
