/*
 * The private constructor blocks construction from outside the class; getImpl returns the raw
 * native selection pointer.
 */
namespace com.solralio.bdeimpl
{
[System.Runtime.InteropServices.ComVisible(false)]
public partial class CPP_BdeSelection
{
  private CPP_BdeSelection()
  {}

  public unsafe com.solralio.bdeimpl.generic.BdeSelectionImpl* getImpl()
  {
    return m_impl;
  }
  private unsafe com.solralio.bdeimpl.generic.BdeSelectionImpl* m_impl;
} // class CPP_BdeSelection
}
