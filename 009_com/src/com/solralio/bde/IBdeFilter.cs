using System;

namespace com.solralio.bde
{
	
	/// <c>IBdeFilter</c> This interface defines the methods available on the filter objects.
	public abstract class IBdeFilter
	{
	//comparison
		public static System.String EQUAL = "eq";
		/// <summary>
		/// These are short operator codes that correspond to the createComparison methods.
		/// </summary>
		public static System.String NOT_EQUAL = "ne";
		public static System.String LESS = "lt";
		public static System.String LESS_OR_EQUAL = "le";
		public static System.String GREATER = "gt";
		public static System.String GREATER_OR_EQUAL = "ge";

	/// <c>setExpression</c> Sets the root expression of this filter.
	///<param name = "expression"> The expression</param>
		public abstract void setExpression(IBdeFilterExpression expression);
		
	/// <c>createLogicalAnd</c> Creates a filter expresseion with a LogicalAnd combining <code>expression1</code>
	/// <code>expression2</code>
	///<param name = "expression1"> The first expression</param>
	///<param name = "expression2"> The second expression</param>
	///<returns>
	/// IBdeFilterExpression the new expression
	///</returns>
		public abstract IBdeFilterExpression createLogicalAnd(IBdeFilterExpression expression1, IBdeFilterExpression expression2);
		
	/// <c>createLogicalOr</c> Creates a filter expresseion with a LogicalOr combining <code>expression1</code>
	/// <code>expression2</code>
	///<param name = "expression1"> The first expression</param>
	///<param name = "expression2"> The second expression</param>
	///<returns>
	/// IBdeFilterExpression the new expression
	///</returns>
		public abstract IBdeFilterExpression createLogicalOr(IBdeFilterExpression expression1, IBdeFilterExpression expression2);
		
	/// <c>createComparisonEqual</c> Creates a filter expresseion with an equal comparison
	/// <code>attribute</code> = <code>value</code>
	///<param name = "attribute"> The attribute </param>
	///<param name = "value"> The value</param>
	///<returns>
	/// IBdeFilterExpression the new expression
	///</returns>
		public abstract IBdeFilterExpression createComparisonEqual(System.String attribute, System.String value);
		
	/// <c>createComparisonNotEqual</c> Creates a filter expresseion with a not equal comparison
	/// <code>attribute</code> != <code>value</code>
	///<param name = "attribute"> The attribute </param>
	///<param name = "value"> The value</param>
	///<returns>
	/// IBdeFilterExpression the new expression
	///</returns>
		public abstract IBdeFilterExpression createComparisonNotEqual(System.String attribute, System.String value);
		
	/// <c>createComparisonLess</c> Creates a filter expresseion with a less comparison
	/// <code>attribute</code> < <code>value</code>
	///<param name = "attribute"> The attribute </param>
	///<param name = "value"> The value</param>
	///<returns>
	/// IBdeFilterExpression the new expression
	///</returns>
		public abstract IBdeFilterExpression createComparisonLess(System.String attribute, System.String value);
		
	/// <c>createComparisonLessOrEqual</c> Creates a filter expresseion with a less or equal comparison
	/// <code>attribute</code> <= <code>value</code>
	///<param name = "attribute"> The attribute </param>
	///<param name = "value"> The value</param>
	///<returns>
	/// IBdeFilterExpression the new expression
	///</returns>
		public abstract IBdeFilterExpression createComparisonLessOrEqual(System.String attribute, System.String value);
		
	/// <c>createComparisonGreater</c> Creates a filter expresseion with a greater comparison
	/// <code>attribute</code> > <code>value</code>
	///<param name = "attribute"> The attribute </param>
	///<param name = "value"> The value</param>
	///<returns>
	/// IBdeFilterExpression the new expression
	///</returns>
		public abstract IBdeFilterExpression createComparisonGreater(System.String attribute, System.String value);
		
	/// <c>createComparisonGreaterOrEqual</c> Creates a filter expresseion with a greater or equal comparison
	/// <code>attribute</code> >= <code>value</code>
	///<param name = "attribute"> The attribute </param>
	///<param name = "value"> The value</param>
	///<returns>
	/// IBdeFilterExpression the new expression
	///</returns>
		public abstract IBdeFilterExpression createComparisonGreaterOrEqual(System.String attribute, System.String value);
		
	/// <c>createAttributeComparisonEqual</c> Creates a filter expresseion with an equal comparison
	/// <code>attribute1</code> = <code>attribute2</code>
	///<param name = "attribute1"> The first attribute </param>
	///<param name = "attribute2"> The second attribute </param>
	///<returns>
	/// IBdeFilterExpression the new expression
	///</returns>
		public abstract IBdeFilterExpression createAttributeComparisonEqual(System.String attribute1, System.String attribute2);
		
	/// <c>createAttributeComparisonNotEqual</c> Creates a filter expresseion with a not equal comparison
	/// <code>attribute1</code> != <code>attribute2</code>
	///<param name = "attribute1"> The first attribute </param>
	///<param name = "attribute2"> The second attribute </param>
	///<returns>
	/// IBdeFilterExpression the new expression
	///</returns>
		public abstract IBdeFilterExpression createAttributeComparisonNotEqual(System.String attribute1, System.String attribute2);
		
	/// <c>createAttributeComparisonLess</c> Creates a filter expresseion with a less comparison
	/// <code>attribute1</code> < <code>attribute2</code>
	///<param name = "attribute1"> The first attribute </param>
	///<param name = "attribute2"> The second attribute </param>
	///<returns>
	/// IBdeFilterExpression the new expression
	///</returns>
		public abstract IBdeFilterExpression createAttributeComparisonLess(System.String attribute1, System.String attribute2);
		
	/// <c>createAttributeComparisonLessOrEqual</c> Creates a filter expresseion with a less or equal comparison
	/// <code>attribute1</code> <= <code>attribute2</code>
	///<param name = "attribute1"> The first attribute </param>
	///<param name = "attribute2"> The second attribute </param>
	///<returns>
	/// IBdeFilterExpression the new expression
	///</returns>
		public abstract IBdeFilterExpression createAttributeComparisonLessOrEqual(System.String attribute1, System.String attribute2);
		
	/// <c>createAttributeComparisonGreater</c> Creates a filter expresseion with a greater comparison
	/// <code>attribute1</code> > <code>attribute2</code>
	///<param name = "attribute1"> The first attribute </param>
	///<param name = "attribute2"> The second attribute </param>
	///<returns>
	/// IBdeFilterExpression the new expression
	///</returns>
		public abstract IBdeFilterExpression createAttributeComparisonGreater(System.String attribute1, System.String attribute2);
		
	/// <c>createAttributeComparisonGreaterOrEqual</c> Creates a filter expresseion with a greater or equal comparison
	/// <code>attribute1</code> >= <code>attribute2</code>
	///<param name = "attribute1"> The first attribute </param>
	///<param name = "attribute2"> The second attribute </param>
	///<returns>
	/// IBdeFilterExpression the new expression
	///</returns>
		public abstract IBdeFilterExpression createAttributeComparisonGreaterOrEqual(System.String attribute1, System.String attribute2);
	}
}
