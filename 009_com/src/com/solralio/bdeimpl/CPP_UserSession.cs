/*
 * A private constructor blocks outside construction; getImpl returns the stored raw pointer to the
 * native user session.
 */
namespace com.solralio.bdeimpl
{
[System.Runtime.InteropServices.ComVisible(false)]
public partial class CPP_UserSession
{
  private CPP_UserSession()
  {}

  public unsafe com.solralio.bdeimpl.generic.UserSession* getImpl()
  {
    return m_impl;
  }
  private unsafe com.solralio.bdeimpl.generic.UserSession* m_impl;
} // class CPP_UserSession
}
