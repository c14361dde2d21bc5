/*
 * Native handles for a filter and its expression kinds, all hidden from COM. CPP_Expression holds
 * one ExpressionImpl pointer. Each typed subclass's getImpl hides the base method with new and
 * casts that same pointer to its own native type. CPP_BdeFilter itself returns its filter pointer
 * unchanged.
 */
namespace GalraVio.Adapter.Bde
{
	[System.Runtime.InteropServices.ComVisible(false)]
	public class CPP_BdeFilter
	{
		[System.Runtime.InteropServices.ComVisible(false)]
		public class CPP_Expression
		{
			public unsafe ExpressionImpl* getImpl()
			{
				return m_impl;
			}

			protected unsafe ExpressionImpl* m_impl;

			protected CPP_Expression()
			{
			}
		}

		[System.Runtime.InteropServices.ComVisible(false)]
		public class CPP_ComparisonExpression : CPP_Expression
		{
			/// <summary>
			/// The pointer cast is unchecked, so m_impl must already point at a comparison
			/// implementation.
			/// </summary>
			public new unsafe ComparisonExpressionImpl* getImpl()
			{
				return (ComparisonExpressionImpl*)m_impl;
			}

			private CPP_ComparisonExpression()
			{
			}
		}

		[System.Runtime.InteropServices.ComVisible(false)]
		public class CPP_AttributeComparisonExpression : CPP_Expression
		{
			public new unsafe AttributeComparisonExpressionImpl* getImpl()
			{
				return (AttributeComparisonExpressionImpl*)m_impl;
			}

			private CPP_AttributeComparisonExpression()
			{
			}
		}

		[System.Runtime.InteropServices.ComVisible(false)]
		public class CPP_LogicalExpression : CPP_Expression
		{
			/// <summary>
			/// With no getImpl of its own, callers get the base ExpressionImpl pointer.
			/// </summary>
			private CPP_LogicalExpression()
			{
			}
		}

		private CPP_BdeFilter()
		{
		}

		private unsafe J_com_solralio_bdeimpl_generic_BdeFilterImpl* m_impl;

		public unsafe J_com_solralio_bdeimpl_generic_BdeFilterImpl* getImpl()
		{
			return m_impl;
		}
	}
}
