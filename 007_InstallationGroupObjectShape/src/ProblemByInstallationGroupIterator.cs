/*
 * Typed iterator over ProblemByInstallationGroup components, the kind that InstallationGroup_V2
 * creates for its component index 4.
 */
using GalraVio.Adapter.BdeImpl;
namespace InstallationGroupObjectShape
{
    public class ProblemByInstallationGroupIterator : BdeIterator
    {
        public ProblemByInstallationGroupIterator() : base()
        {
        }

        public ProblemByInstallationGroup NextElement()
        {
            return (ProblemByInstallationGroup)_nextElement();
        }

        /// <summary>
        /// The internal constructor leaves the problem code unset.
        /// </summary>
        protected override BusinessDataEntity _createBde()
        {
            return new ProblemByInstallationGroup();
        }
    }
}
