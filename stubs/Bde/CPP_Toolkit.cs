// Stand-in for the native BDE runtime behind com.solralio.bdeimpl.CPP_Toolkit and CPP_UserSession.
// The back end's sign-in cannot be had: a session takes the user name given (or the system user's)
// and checks no password; a licence override key is always refused.
namespace com.solralio.bdeimpl
{
public partial class CPP_Toolkit
{
  public CPP_UserSession createUserSession(string user, string password)
  {
    return new CPP_UserSession(user);
  }

  public CPP_UserSession createUserSession()
  {
    return new CPP_UserSession(System.Environment.UserName);
  }

  public CPP_BdeFilter createBdeFilter()
  {
    return CPP_BdeFilter.create();
  }

  public CPP_BdeSelection createBdeSelection()
  {
    return CPP_BdeSelection.create();
  }
} // class CPP_Toolkit

public partial class CPP_UserSession
{
  private string m_userName;

  internal CPP_UserSession(string userName)
  {
    m_userName = userName;
  }

  public void addManager(CPP_BdeProxyManager manager)
  {
    manager.addToUserSession(this);
  }

  public void enableLicenseOverride(string key)
  {
    throw new CPP_BdeException("The licence override key is refused");
  }

  public void enableLicenseOverrideWithId(string key, int licenseId)
  {
    throw new CPP_BdeException("The licence override key for licence " + licenseId + " is refused");
  }

  public string getUserName()
  {
    return m_userName;
  }
} // class CPP_UserSession
}
