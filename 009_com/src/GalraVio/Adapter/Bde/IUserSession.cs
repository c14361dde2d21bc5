/*
 * Attaches managers to a user session, enables license overrides and reports the user name.
 */
using GalraVio.Adapter.BdeImpl;
namespace GalraVio.Adapter.Bde
{
	public interface IUserSession
	{
		void AddManager(BdeManager bdeManager);
		void EnableLicenseOverride(string Key);
		void EnableLicenseOverrideWithId(string Key, int LicenseID);
		string GetUserName();
	}
}
