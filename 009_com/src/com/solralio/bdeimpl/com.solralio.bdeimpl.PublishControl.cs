/*
 * Publish settings stored as values of a business data entity. Each setting has a fixed item slot:
 * 1 maximum objects, 2 event batch size, 3 event consumer, 4 destination. Its set, has and unset
 * methods act only on that slot through the inherited value methods.
 */
using System;
using com.solralio.bde;

namespace com.solralio.bdeimpl
{
	public partial class PublishControl : BusinessDataEntity, IPublishControl
	{
		private string[,] s_metaData; 

	
		public virtual void setMaxNumberOfObjects(int value)
		{
			setIntValue(1, value);
		}

		public virtual bool hasMaxNumberOfObjects()
		{
			return hasValue(1);
		}

		public virtual void unsetMaxNumberOfObjects()
		{
			unsetValue(1);
		}
	

		public virtual void setEventBatchSize(int value)
		{
			setIntValue(2, value);
		}

		public virtual bool hasEventBatchSize()
		{
			return hasValue(2);
		}

		public virtual void unsetEventBatchSize()
		{
			unsetValue(2);
		}

		public virtual void setDestination(string value)
		{
			setStringValue(4, value);
		}

		public virtual bool hasDestination()
		{
			return hasValue(4);
		}

		public virtual void unsetDestination()
		{
			unsetValue(4);
		}


		/// <summary>
		/// A failed lookup, such as an index outside s_metaData, returns null instead of throwing.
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

		/// <summary>
		/// No component lists exist here, so every index yields null.
		/// </summary>
		protected override BdeIterator _createComponentIterator(int index)
		{
			return null;
		}
		

		private void setEventConsumer(string value)
		{
			// Slot 3 is written only through this private method and has no has or unset
			// counterpart.
			setStringValue(3, value);
		}
	}

}
