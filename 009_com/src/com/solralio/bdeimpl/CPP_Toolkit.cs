/*
 * Holds the native toolkit as a raw pointer and returns it from getImpl.
 */
namespace com.solralio.bdeimpl
{
[System.Runtime.InteropServices.ComVisible(false)]
public partial class CPP_Toolkit
{
		public unsafe com.solralio.bdeimpl.generic.Toolkit* getImpl()
  {
    return m_impl;
  }
  private unsafe com.solralio.bdeimpl.generic.Toolkit* m_impl;
} // class CPP_Toolkit
}
