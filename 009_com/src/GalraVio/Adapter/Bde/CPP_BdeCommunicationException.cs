/*
 * Exception type kept out of COM, with a private parameterless constructor.
 */
using System;

namespace GalraVio.Adapter.Bde
{
	[System.Runtime.InteropServices.ComVisible(false)]
	public class CPP_BdeCommunicationException : System.Exception
	{
		private CPP_BdeCommunicationException()
		{
		}
	}
}
