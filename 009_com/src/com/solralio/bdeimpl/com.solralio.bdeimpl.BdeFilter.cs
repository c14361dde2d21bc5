/*
 * Builds filter expression trees for a native CPP_BdeFilter. Each public create method picks an
 * operator string and calls a private helper, which asks the native filter for an expression and
 * wraps it in one of three nested wrapper classes. setExpression and the logical helper unwrap
 * those wrappers again by type test. BdeManager.setFilter then reaches the native filter through
 * getImpl. Native errors go to BdeException.reThrow; if that returns, the helpers yield null.
 */
using System;
using com.solralio.bde;

namespace com.solralio.bdeimpl
{
	public class BdeFilter : IBdeFilter
	{
		/// <summary>
		/// Operator names passed unchanged to the native filter. The same six serve both value
		/// comparisons and attribute-to-attribute comparisons.
		/// </summary>
		private readonly static String EQUAL = "equal";
		private readonly static String NOT_EQUAL = "notEqual";
		private readonly static String LESS = "less";
		private readonly static String LESS_OR_EQUAL = "lessOrEqual";
		private readonly static String GREATER = "greater";
		private readonly static String GREATER_OR_EQUAL = "greaterOrEqual";


		/// <summary>
		/// Native filter that creates every expression and receives the root expression in
		/// setExpression.
		/// </summary>
		private GalraVio.Adapter.Bde.CPP_BdeFilter m_impl;

		//-------------------------------------------------
		//create a CPP_LogicalExpression
		//-------------------------------------------------
		private IBdeFilterExpression createLogicalExpression(String oper, IBdeFilterExpression ice1, IBdeFilterExpression ice2)
		{
			IBdeFilterExpression result = null;

			try
			{
				// Each operand reaches the native call as its own kind of expression; one of no
				// known kind, such as null, goes as null.
				GalraVio.Adapter.Bde.CPP_BdeFilter.CPP_Expression exp1 = null, exp2 = null;
				if (ice1 is BdeFilter.LogicalExpression) exp1 = ((BdeFilter.LogicalExpression) ice1).getImpl();
				if (ice1 is BdeFilter.ComparisonExpression) exp1 = ((BdeFilter.ComparisonExpression) ice1).getImpl();
				if (ice1 is BdeFilter.AttributeComparisonExpression) exp1 = ((BdeFilter.AttributeComparisonExpression) ice1).getImpl();
				if (ice2 is BdeFilter.LogicalExpression) exp2 = ((BdeFilter.LogicalExpression) ice2).getImpl();
				if (ice2 is BdeFilter.ComparisonExpression) exp2 = ((BdeFilter.ComparisonExpression) ice2).getImpl();
				if (ice2 is BdeFilter.AttributeComparisonExpression) exp2 = ((BdeFilter.AttributeComparisonExpression) ice2).getImpl();
				// The result is itself a LogicalExpression, so it can be an operand again. For
				// example, createLogicalAnd(createComparisonEqual("a","1"),
				// createComparisonLess("b","5")) unwraps two comparison natives and combines them
				// under "and".
				result = new LogicalExpression(m_impl.createLogicalExpression(oper, exp1, exp2));
			}
			catch (Exception ex)
			{
				// If reThrow returns instead of throwing, result is still null and that null is
				// returned.
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return result;
		}



		//-------------------------------------------------
		//create a CPP_ComparisonExpression
		//-------------------------------------------------
		private IBdeFilterExpression createComparisonExpression(String oper, String attr, String value) 
		{
			IBdeFilterExpression result = null;
			
			try
			{
				// Compares an attribute against a literal value; the wrapper lets the result be
				// used as an operand or as the root expression.
				result = new ComparisonExpression(m_impl.createComparisonExpression(oper, attr, value));
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return result;

		}

		/// <summary>
		/// Compares two attributes. Here value carries the second attribute name, as the
		/// createAttributeComparison methods pass attribute2 into it.
		/// </summary>
		private IBdeFilterExpression createAttributeComparisonExpression(String oper, String attr, String value) 
		{
			IBdeFilterExpression result = null;
			
			try
			{
				result = new AttributeComparisonExpression(m_impl.createAttributeComparisonExpression(oper, attr, value));
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return result;
		}

		/// <summary>
		/// Toolkit.createBdeFilter supplies the native filter that this wrapper forwards to.
		/// </summary>
		public BdeFilter(GalraVio.Adapter.Bde.CPP_BdeFilter p_impl) 
		{
			m_impl = p_impl;
		}

		public override void setExpression(IBdeFilterExpression expression)
		{
			// If the expression is of no known kind, such as null, cpp stays null. The native
			// filter then receives null.
			GalraVio.Adapter.Bde.CPP_BdeFilter.CPP_Expression cpp = null;

			if (expression is BdeFilter.LogicalExpression)
			{
				cpp = ((BdeFilter.LogicalExpression) expression).getImpl();
			}

			// No expression is of two of these kinds, so at most one of these branches assigns a
			// value.
			if (expression is BdeFilter.ComparisonExpression)
			{
				cpp = ((BdeFilter.ComparisonExpression) expression).getImpl();
			}

			if (expression is BdeFilter.AttributeComparisonExpression)
			{
				cpp = ((BdeFilter.AttributeComparisonExpression) expression).getImpl();
			}


			try
			{
				// Sets the single root of the filter; a tree is built first through the create
				// methods and then handed over here.
				m_impl.setExpression(cpp);
			}
			catch (Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}

		/// <summary>
		/// Both operands may be any wrapper kind, including other logical expressions, so trees of
		/// any depth can be formed.
		/// </summary>
		public override IBdeFilterExpression createLogicalAnd(IBdeFilterExpression expression1, IBdeFilterExpression expression2)
		{
			return createLogicalExpression("and", expression1, expression2);
		}	
	
	
		public override IBdeFilterExpression createLogicalOr(IBdeFilterExpression expression1, IBdeFilterExpression expression2)
		{
			return createLogicalExpression("or", expression1, expression2);
		}

		/// <summary>
		/// attribute and value go to the native filter as strings whatever the attribute's type,
		/// with the operator taken from the constants above.
		/// </summary>
		public override IBdeFilterExpression createComparisonEqual(String attribute, String value)
		{
			return createComparisonExpression(EQUAL, attribute, value);
		}
	
		public override IBdeFilterExpression createComparisonNotEqual(String attribute, String value)
		{
			return createComparisonExpression(NOT_EQUAL, attribute, value);
		}
	
		public override IBdeFilterExpression createComparisonLess(String attribute, String value) 
		{
			return createComparisonExpression(LESS, attribute, value);
		}
	
		public override IBdeFilterExpression createComparisonLessOrEqual(String attribute, String value) 
		{
			return createComparisonExpression(LESS_OR_EQUAL, attribute, value);
		}
	
		public override IBdeFilterExpression createComparisonGreater(String attribute, String value) 
		{
			return createComparisonExpression(GREATER, attribute, value);
		}
	
		public override IBdeFilterExpression createComparisonGreaterOrEqual(String attribute, String value) 
		{
			return createComparisonExpression(GREATER_OR_EQUAL, attribute, value);
		}


		public override IBdeFilterExpression createAttributeComparisonEqual(String attribute1, String attribute2)
		{
			return createAttributeComparisonExpression(EQUAL, attribute1, attribute2);
		}
	
		public override IBdeFilterExpression createAttributeComparisonNotEqual(String attribute1, String attribute2)
		{
			return createAttributeComparisonExpression(NOT_EQUAL, attribute1, attribute2);
		}
	
		public override IBdeFilterExpression createAttributeComparisonLess(String attribute1, String attribute2) 
		{
			return createAttributeComparisonExpression(LESS, attribute1, attribute2);
		}
	
		public override IBdeFilterExpression createAttributeComparisonLessOrEqual(String attribute1, String attribute2) 
		{
			return createAttributeComparisonExpression(LESS_OR_EQUAL, attribute1, attribute2);
		}
	
		public override IBdeFilterExpression createAttributeComparisonGreater(String attribute1, String attribute2) 
		{
			return createAttributeComparisonExpression(GREATER, attribute1, attribute2);
		}
	
		public override IBdeFilterExpression createAttributeComparisonGreaterOrEqual(String attribute1, String attribute2) 
		{
			return createAttributeComparisonExpression(GREATER_OR_EQUAL, attribute1, attribute2);
		}

	
		/// <summary>
		/// Lets BdeManager.setFilter pass the native filter to the native proxy manager.
		/// </summary>
		internal GalraVio.Adapter.Bde.CPP_BdeFilter getImpl()
		{
			return m_impl;
		}

		/// <summary>
		/// Base wrapper with no native handle. A bare Expression matches none of the three kinds,
		/// so unwrapping it yields null.
		/// </summary>
		public class Expression : IBdeFilterExpression
		{
			public Expression()
			{
			}
		}

		/// <summary>
		/// Holds the native result of an and/or combination; getImpl is read when it becomes an
		/// operand or the root.
		/// </summary>
		public class LogicalExpression : Expression
		{
			private GalraVio.Adapter.Bde.CPP_BdeFilter.CPP_LogicalExpression m_impl;
							
			public LogicalExpression(GalraVio.Adapter.Bde.CPP_BdeFilter.CPP_LogicalExpression p_impl)
			{
				m_impl = p_impl;
			}

			public GalraVio.Adapter.Bde.CPP_BdeFilter.CPP_LogicalExpression getImpl()
			{
				return m_impl;
			}
		}

		/// <summary>
		/// Holds the native attribute-versus-value comparison.
		/// </summary>
		public class ComparisonExpression : Expression
		{
			private GalraVio.Adapter.Bde.CPP_BdeFilter.CPP_ComparisonExpression m_impl;

			public ComparisonExpression(GalraVio.Adapter.Bde.CPP_BdeFilter.CPP_ComparisonExpression p_impl)
			{
				m_impl = p_impl;
			}

			public GalraVio.Adapter.Bde.CPP_BdeFilter.CPP_ComparisonExpression getImpl()
			{
				return m_impl;
			}
		}

		/// <summary>
		/// Holds the native attribute-versus-attribute comparison.
		/// </summary>
		public class AttributeComparisonExpression : Expression
		{
			private GalraVio.Adapter.Bde.CPP_BdeFilter.CPP_AttributeComparisonExpression m_impl;

			public AttributeComparisonExpression(GalraVio.Adapter.Bde.CPP_BdeFilter.CPP_AttributeComparisonExpression p_impl)
			{
				m_impl = p_impl;
			}

			public GalraVio.Adapter.Bde.CPP_BdeFilter.CPP_AttributeComparisonExpression getImpl()
			{
				return m_impl;
			}
		}
	}
}
