/*
 * Keeps a raw pointer to a native proxy iterator in a private field.
 */
namespace com.solralio.bdeimpl
{
[System.Runtime.InteropServices.ComVisible(false)]
public partial class CPP_BdeProxyIterator
{
  private unsafe com.solralio.bdeimpl.generic.BdeProxyIterator* m_impl;
} // class CPP_BdeProxyIterator
}
