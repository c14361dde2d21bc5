/*
 * Serves ServiceContract_V3 entities through the BdeManager base. List and Show cast the base's
 * results, and the subscribe methods hand a publish control to _specific along with an operation
 * name. The overrides tell the base how to create entities and iterators, what name to use and
 * which keys identify an entity.
 */
using GalraVio.Adapter.BdeImpl;

namespace GalraVio.Adapter.Bde
{
	public class ServiceContract_V3Manager : BdeManager
	{	
		public ServiceContract_V3Manager() : base()
		{
		}

		public ServiceContract_V3Iterator List()
		{
			// Passes -1, where the overload below passes the caller's limit.
			return (ServiceContract_V3Iterator) list(-1);
		}

		public ServiceContract_V3Iterator List(int maxNrOfObjects)
		{
			return (ServiceContract_V3Iterator) list(maxNrOfObjects);
		}
		
		/// <summary>
		/// Looks up a contract through an instance that holds only the contract code.
		/// </summary>
		public ServiceContract_V3 Show(string p_serviceContractCode)
		{
			return (ServiceContract_V3) show(new ServiceContract_V3(p_serviceContractCode));
		}
		
		public void SubscribeEvent(IPublishControl publishControl)
		{
			// The cast throws InvalidCastException if the publish control is not a
			// BusinessDataEntity.
			_specific((BusinessDataEntity) publishControl, "SubscribeEvent");
		}
		
		public void UnSubscribeEvent(IPublishControl publishControl)
		{
			_specific((BusinessDataEntity) publishControl, "UnSubscribeEvent");
		}
		
		public void SubscribeList(IPublishControl publishControl)
		{
			_specific((BusinessDataEntity) publishControl, "SubscribeList");
		}
		


		protected override BusinessDataEntity _createBde()
		{
			return new ServiceContract_V3();	
		}

		protected override BdeIterator _createIterator()
		{
			return new ServiceContract_V3Iterator();
		}
		
		protected override string _getBdeName()
		{
			return "ServiceContract_V3";
		}

		/// <summary>
		/// Built once from ServiceContract_V3._getPrimaryKeys with an empty parent prefix, then
		/// reused.
		/// </summary>
		protected override string _getPrimaryKeys()  
		{
			if (_primaryKeys == null)
				_primaryKeys = ServiceContract_V3._getPrimaryKeys("");
			return _primaryKeys;
		}
		
		/// <summary>
		/// Static, so all managers in the process share the one cached key list.
		/// </summary>
		private static string _primaryKeys = null;

	}
}
