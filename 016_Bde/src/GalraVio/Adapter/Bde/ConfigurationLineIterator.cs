/*
 * Walks ConfigurationLine entities, taking empty instances from _createBde and casting each
 * _nextElement result.
 */
using GalraVio.Adapter.BdeImpl;

namespace GalraVio.Adapter.Bde
{
	public class ConfigurationLineIterator : BdeIterator
	{
		public ConfigurationLineIterator() : base()
		{
		}
		

		public ConfigurationLine NextElement()
		{
			return (ConfigurationLine) _nextElement();
		}

		protected override BusinessDataEntity _createBde()
		{
			return new ConfigurationLine();
		}
	}

}
