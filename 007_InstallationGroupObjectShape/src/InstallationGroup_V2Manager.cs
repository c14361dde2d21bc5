/*
 * Manager for InstallationGroup_V2 entities that wraps the generic BdeManager calls in typed
 * methods and casts their results back to the concrete entity and iterator types. Show sends a new
 * entity holding only the primary key to the base show. The subscription methods each pass a fixed
 * operation name to _specific. The protected overrides supply the base class with a fresh entity,
 * a matching iterator, the entity name and the primary key list.
 */
using System;
using System.Collections.Generic;
using GalraVio.Adapter.BdeImpl;
using GalraVio.Adapter.Bde;
using InstallationGroupObjectShape;
namespace InstallationGroupObjectShape
{
    public class InstallationGroup_V2Manager : BdeManager
    {
        /**
        * Constructor.
        */
        public InstallationGroup_V2Manager() : base ()
        {
        }

        /**
        * List all objects...
        */
        public InstallationGroup_V2Iterator List()
        {
            // Passes -1 where the List(int) overload passes the caller's limit.
            return (InstallationGroup_V2Iterator)list(-1);
        }

        /**
        * List a defined number of objects...
        */
        public InstallationGroup_V2Iterator List(int maxNrOfObjects)
        {
            return (InstallationGroup_V2Iterator)list(maxNrOfObjects);
        }

        /**
        * Show object...
        */
        public InstallationGroup_V2 Show(string p_installationGroupCode)
        {
            // The probe entity carries only the key, with description and labor rate code unset.
            return (InstallationGroup_V2)show(new InstallationGroup_V2(
            p_installationGroupCode));
        }

        public void SubscribeEvent(IPublishControl publishControl)
        {
            // The cast throws InvalidCastException when a non-null publishControl is not a
            // BusinessDataEntity, and the same holds for the other two subscription methods.
            _specific((BusinessDataEntity)publishControl,"SubscribeEvent");
        }

        public void UnSubscribeEvent(IPublishControl publishControl){
            _specific((BusinessDataEntity)publishControl, "UnSubscribeEvent");
        }

        public void SubscribeList(IPublishControl publishControl)
        {
            _specific((BusinessDataEntity)publishControl,"SubscribeList");
        }

        /**
        * Creates a BDE object of correct type.
        */
        protected override BusinessDataEntity _createBde()
        {
            return new InstallationGroup_V2();
        }

        /**
        * Creates a matching iterator.
        */
        protected override BdeIterator _createIterator()
        {
            return new InstallationGroup_V2Iterator();
        }

        /**
        * Returns a string containg the name of this BDE.
        */
        protected override String _getBdeName()
        {
            return "InstallationGroup_V2";
        }

        /**
        * Returns a string containg list of name of this BDE's primary keys.
        */
        private static String _primaryKeys = null;
        protected override String _getPrimaryKeys()
        {
            // Built on first call, then reused from the static field. With an empty prefix it
            // yields
            // "InstallationGroup_V2.installationGroupCode;InstallationGroup_V2.ProblemByInstallationGroup.problemCode;InstallationGroup_V2.SolutionByInstallationGroup.solutionCode;".
            if (_primaryKeys==null) _primaryKeys = InstallationGroup_V2._getPrimaryKeys("");
            return _primaryKeys;
        }

    }
}
