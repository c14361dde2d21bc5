namespace GalraVio.Adapter.Bde
{
	/// <summary>
	/// An expression made by the IBdeFilter factories, to be combined or set on the filter.
	/// </summary>
	public interface IBdeFilterExpression
	{
	}
}
