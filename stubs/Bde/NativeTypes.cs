// Stand-in for the native BDE runtime's C++ types that the bridge classes (com.solralio.bdeimpl.CPP_*)
// and 010 hold pointers to, and for the C++ runtime's copy and destroy helpers (Module1) that 010's
// native value types call. The native runtime cannot be had: the types are empty structs, whose
// pointers the in-memory bridge leaves null.
namespace com.solralio.bdeimpl.generic
{
  public struct BdeProxy {}
  public struct BdeProxyManager {}
  public struct BdeProxyIterator {}
  public struct BdeFilterImpl {}
  public struct BdeSelectionImpl {}
  public struct Toolkit {}
  public struct UserSession {}
  public struct BdeImplResultException {}
}

public struct BdeImplExpression {}
public struct BdeImplComparisonExpression {}
public struct BdeImplAttributeComparisonExpression {}
internal struct J_com_galdera_b3impl_audit_AFC_AuditReader {}

/// <summary>
/// Copy-construct and destroy helpers of the native layouts: a copy takes the source's bytes, a
/// destroyed value is cleared.
/// </summary>
internal static unsafe class Module1
{
  internal static void st(J_com_galdera_b3impl_boi1_AFC_Layout* target, J_com_galdera_b3impl_boi1_AFC_Layout* source, int count)
  {
    for (int i = 0; i < count; i++)
      target[i] = source[i];
  }

  internal static void si(J_com_galdera_b3impl_boi1_AFC_Layout* value)
  {
    // The caller hands the trailing 8 bytes of the layout.
    *(long*)value = 0;
  }

  internal static void rm(EIBString* target, EIBString* source)
  {
    *target = *source;
  }

  internal static void rp(EIBString* value)
  {
    *value = new EIBString();
  }
}
