/*
 * Sets, tests and clears optional publish settings, each with Set, Has and Unset. Union and
 * alternative sorting take no value and are switched off only by Unset.
 */
using GalraVio.Adapter.BdeImpl;
namespace GalraVio.Adapter.Bde
{
	public interface IPublishControl
	{
		void SetMaxNumberOfObjects(int value);
		bool HasMaxNumberOfObjects();
		void UnsetMaxNumberOfObjects();
		void SetAlternativeSorting();
		void UnsetAlternativeSorting();
		bool HasAlternativeSorting();
		void SetEventBatchSize(int value);
		bool HasEventBatchSize();
		void UnsetEventBatchSize();
		void SetDestination(string value);
		bool HasDestination();
		void UnsetDestination();
		void SetUnion();
		void UnsetUnion();
		bool HasUnion();
		void SetUnionTimeout(int timeout);
		bool HasUnionTimeout();
		void UnsetUnionTimeout();
	}
}
