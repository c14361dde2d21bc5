/*
 * Managed handles for native filter objects. CPP_BdeFilter and its nested expression classes each
 * return a raw pointer to their native counterpart through getImpl. The expression subclasses keep
 * no pointer of their own; they cast the base's m_impl to a more specific native type, so that
 * pointer must really address that type.
 */
namespace com.solralio.bdeimpl
{
[System.Runtime.InteropServices.ComVisible(false)]
public partial class CPP_BdeFilter
{
  public unsafe com.solralio.bdeimpl.generic.BdeFilterImpl* getImpl()
  {
    return m_impl;
  }
  private unsafe com.solralio.bdeimpl.generic.BdeFilterImpl* m_impl;

  private CPP_BdeFilter()
  {}

  [System.Runtime.InteropServices.ComVisible(false)]
  public partial class CPP_Expression
  {
    protected CPP_Expression()
    {}

    public unsafe global::BdeImplExpression* getImpl()
    {
      return m_impl;
    }
    protected unsafe global::BdeImplExpression* m_impl;
  } // class CPP_Expression

  [System.Runtime.InteropServices.ComVisible(false)]
  public partial class CPP_ComparisonExpression : CPP_Expression
  {
    /// <summary>
    /// Declared with new, so it hides the base getImpl: a call through a CPP_Expression reference
    /// returns the general pointer type.
    /// </summary>
    public new unsafe global::BdeImplComparisonExpression* getImpl()
    {
      return (global::BdeImplComparisonExpression*)m_impl;
    }
  } // class CPP_ComparisonExpression

  [System.Runtime.InteropServices.ComVisible(false)]
  public partial class CPP_AttributeComparisonExpression : CPP_Expression
  {
    public new unsafe global::BdeImplAttributeComparisonExpression* getImpl()
    {
      return (global::BdeImplAttributeComparisonExpression*)m_impl;
    }
  } // class CPP_AttributeComparisonExpression

  [System.Runtime.InteropServices.ComVisible(false)]
  public partial class CPP_LogicalExpression : CPP_Expression
  {
  } // class CPP_LogicalExpression
} // class CPP_BdeFilter
}
