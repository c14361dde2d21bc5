/*
 * Contract for publish settings, each with set, has and unset methods. PublishControl stores them
 * in entity slots 1, 2 and 4.
 */
namespace com.solralio.bde
{
	public interface IPublishControl
	{
		void setMaxNumberOfObjects(int value);
	
		bool hasMaxNumberOfObjects();
 
		void unsetMaxNumberOfObjects();
	
		void setEventBatchSize(int value);
	
		bool hasEventBatchSize();
	
		void unsetEventBatchSize();
	
		void setDestination(string value);
	
		bool hasDestination();

		void unsetDestination();
	}
}
