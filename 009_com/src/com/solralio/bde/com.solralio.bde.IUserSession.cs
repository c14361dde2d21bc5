/*
 * Session contract: register entity managers, enable license overrides, and report the session's
 * user name.
 */
using com.solralio.bdeimpl;
namespace com.solralio.bde
{
	public interface IUserSession
	{
		void addManager(BdeManager bdeManager);


		void enableLicenseOverride(string Key);
		void enableLicenseOverrideWithId(string Key, int LicenseID);

		string getUserName();
	}
}
