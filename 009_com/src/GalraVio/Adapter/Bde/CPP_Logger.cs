/*
 * Logger type hidden from COM with a private parameterless constructor.
 */
namespace GalraVio.Adapter.Bde
{
	[System.Runtime.InteropServices.ComVisible(false)]
	public class CPP_Logger
	{
		private CPP_Logger()
		{
		}
	}
}
