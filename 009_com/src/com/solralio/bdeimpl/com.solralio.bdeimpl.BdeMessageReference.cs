/*
 * Message reference stored as a business data entity. It has no component lists, since
 * _createComponentIterator gives null for every index, and metadata lookups that fail give null.
 */
using System;
using com.solralio.bde;

namespace com.solralio.bdeimpl
{
	public  class BdeMessageReference : BusinessDataEntity, IBdeMessageReference
	{
		private string[,] s_metaData; 
	

		public virtual string getMessageReferenceType()
		{
			return null;
		}
	
		public virtual string getMessageReferenceInfo()
		{
			return null;
		}

		protected override BdeIterator _createComponentIterator(int index)
		{
			return null;
		}

		/// <summary>
		/// Any exception from the lookup, whether a bad index or a missing table, makes this return
		/// null rather than throw.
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
