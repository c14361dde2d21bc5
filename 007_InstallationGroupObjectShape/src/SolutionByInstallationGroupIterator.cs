/*
 * Typed iterator over SolutionByInstallationGroup components, the kind that InstallationGroup_V2
 * creates for its component index 5.
 */
using GalraVio.Adapter.BdeImpl;
namespace InstallationGroupObjectShape
{
    public class SolutionByInstallationGroupIterator : BdeIterator
    {
        public SolutionByInstallationGroupIterator() : base()
        {
        }

        public SolutionByInstallationGroup NextElement()
        {
            return (SolutionByInstallationGroup)_nextElement();
        }

        /// <summary>
        /// The internal constructor leaves the solution code unset.
        /// </summary>
        protected override BusinessDataEntity _createBde()
        {
            return new SolutionByInstallationGroup();
        }
    }
}
