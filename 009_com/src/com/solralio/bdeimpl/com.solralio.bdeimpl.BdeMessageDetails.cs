/*
 * Message details stored as a business data entity. Its nested messages come from component list 1
 * and are read as BdeMessage objects through BdeMessageIterator.
 */
using System;
using com.solralio.bde;


namespace com.solralio.bdeimpl
{
	public  class BdeMessageDetails : BusinessDataEntity, IBdeMessageDetails
	{
		private string[,] s_metaData; 


		public virtual IBdeMessageIterator getMessages()
		{
			return (IBdeMessageIterator) listComponents(1);
		}

		/// <summary>
		/// Returns a BdeMessageIterator for every index, which builds a BdeMessage for each
		/// element.
		/// </summary>
		protected override BdeIterator _createComponentIterator(int index)
		{
			return new BdeMessageIterator();
		}

		/// <summary>
		/// Any exception from the table lookup, such as an index outside s_metaData, yields null
		/// instead of propagating.
		/// </summary>
		protected override string getMetaData(int ItemIndex, int ProperyIndex)
		{
			string retVal;
			try
			{
				retVal = s_metaData[ItemIndex, ProperyIndex];
			}
			catch (Exception)
			{
				retVal = null;
			}

			return retVal;
		}		
	}
}
