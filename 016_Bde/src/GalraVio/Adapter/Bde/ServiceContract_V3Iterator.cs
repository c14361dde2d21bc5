/*
 * Walks ServiceContract_V3 entities, taking empty instances from _createBde and casting each
 * _nextElement result in NextElement.
 */
using GalraVio.Adapter.BdeImpl;

namespace GalraVio.Adapter.Bde
{
	public class ServiceContract_V3Iterator : BdeIterator
	{
		public ServiceContract_V3Iterator() : base()
		{
		}
		

		public ServiceContract_V3 NextElement()
		{
			return (ServiceContract_V3) _nextElement();
		}

		protected override BusinessDataEntity _createBde()
		{
			return new ServiceContract_V3();	
		}

	}

}
