/*
 * Exception hidden from COM that holds a native result exception pointer and has a private
 * parameterless constructor.
 */
using System;

namespace GalraVio.Adapter.Bde
{
	[System.Runtime.InteropServices.ComVisible(false)]
	public class CPP_BdeResultException : System.Exception
	{
		private CPP_BdeResultException()
		{
		}

		private unsafe J_com_solralio_bdeimpl_generic_BdeImplResultException* m_impl;
	}
}
