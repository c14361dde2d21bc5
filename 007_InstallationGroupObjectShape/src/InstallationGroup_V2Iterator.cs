/*
 * Typed iterator over InstallationGroup_V2 entities, where NextElement casts whatever the base
 * iterator yields to the concrete type.
 */
using GalraVio.Adapter.BdeImpl;
namespace InstallationGroupObjectShape
{
    public class InstallationGroup_V2Iterator : BdeIterator
    {
        public InstallationGroup_V2Iterator() : base()
        {
        }

        public InstallationGroup_V2 NextElement()
        {
            return (InstallationGroup_V2)_nextElement();
        }

        /// <summary>
        /// Uses the internal constructor, which leaves the installation group code unset.
        /// </summary>
        protected override BusinessDataEntity _createBde()
        {
            return new InstallationGroup_V2();
        }
    }
}
