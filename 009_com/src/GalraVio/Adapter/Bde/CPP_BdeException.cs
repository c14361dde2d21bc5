/*
 * Adapter exception hidden from COM; the parameterless constructor declared here is private.
 */
using System;

namespace GalraVio.Adapter.Bde
{
	[System.Runtime.InteropServices.ComVisible(false)]
	public class CPP_BdeException : System.Exception
	{
		private CPP_BdeException()
		{
		}
	}
}
