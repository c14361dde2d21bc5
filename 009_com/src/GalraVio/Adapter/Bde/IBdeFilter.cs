/*
 * Builds filter expressions and installs one with SetExpression. Value comparisons take an
 * attribute name and a string value, while the attribute-comparison variants take two attribute
 * names and compare one attribute with another. CreateLogicalAnd and CreateLogicalOr each take two
 * expressions and return one, so a compound filter is built from its leaves upward and only the
 * finished expression is passed to SetExpression.
 */
using GalraVio.Adapter.BdeImpl;
namespace GalraVio.Adapter.Bde
{
	public interface IBdeFilter
	{
		void SetExpression(IBdeFilterExpression expression);
		IBdeFilterExpression CreateLogicalAnd(IBdeFilterExpression expression1, IBdeFilterExpression expression2);
		IBdeFilterExpression CreateLogicalOr(IBdeFilterExpression expression1, IBdeFilterExpression expression2);
		IBdeFilterExpression CreateComparisonEqual(string attribute, string value);
		IBdeFilterExpression CreateComparisonNotEqual(string attribute, string value);
		IBdeFilterExpression CreateComparisonLess(string attribute, string value);
		IBdeFilterExpression CreateComparisonLessOrEqual(string attribute, string value);
		IBdeFilterExpression CreateComparisonGreater(string attribute, string value);
		IBdeFilterExpression CreateComparisonGreaterOrEqual(string attribute, string value);
		IBdeFilterExpression CreateComparisonLike(string attribute, string value);
		IBdeFilterExpression CreateAttributeComparisonEqual(string attribute1, string attribute2);
		IBdeFilterExpression CreateAttributeComparisonNotEqual(string attribute1, string attribute2);
		IBdeFilterExpression CreateAttributeComparisonLess(string attribute1, string attribute2);
		IBdeFilterExpression CreateAttributeComparisonLessOrEqual(string attribute1, string attribute2);
		IBdeFilterExpression CreateAttributeComparisonGreater(string attribute1, string attribute2);
		IBdeFilterExpression CreateAttributeComparisonGreaterOrEqual(string attribute1, string attribute2);
		IBdeFilterExpression CreateAttributeComparisonLike(string attribute1, string attribute2);
	}
}
