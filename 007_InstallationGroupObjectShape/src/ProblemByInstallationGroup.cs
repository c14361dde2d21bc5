using System;
using GalraVio.Adapter.BdeImpl;
namespace InstallationGroupObjectShape
{
    /// <summary>
    /// Child entity of an installation group, keyed only by a problem code of 1 to 10 characters.
    /// </summary>
    public class ProblemByInstallationGroup : BusinessDataEntity
    {
        private static String[][] s_metaData =
        {/*ItemIndex : 0*/
        new String[] {"ProblemByInstallationGroup"},
        /*ItemIndex : 1*/
        new String[] {"problemCode", "string", "maxLength:10", "minLength:1"},
        };

        #region public String names for all parts of the BDE-structure.

        /**
        * This is a set of Strings needed for instance to subscribe to any event in this BDE.
        * <br>You can use String's according to path to select what events to receive.
        * <br>A path is "partsSeperatedByDot.partsSeperatedByDoc" and each 'part' may consist of '*', a
        * name (of part of this BDE) or any search expression supported. The Strings defined below
        * contains the complete path.
        */
        public static String _ALL_ = "ProblemByInstallationGroup.*";
        /* Part at level 1 in this BDE. */
        public static String PROBLEMCODE = "ProblemByInstallationGroup.problemCode";
        #endregion



        /**
        * Constructor creates internal object, no BDE object is created.
        */
        internal ProblemByInstallationGroup() : base (s_metaData[0][ITEM_NAME])
        {
        }

        /**
        * Constructor.
        */
        public ProblemByInstallationGroup(string p_problemCode) : base (s_metaData[0][ITEM_NAME])
        {
            // The problem code is the only key, and there is no public setter, so it cannot change
            // after construction.
            setProblemCode(p_problemCode);
        }

        #region Interface for primary key.

        public string GetProblemCode()
        {
            // Index 1 is the "problemCode" row in s_metaData.
            return getStringValue(1);
        }

        private void setProblemCode(string value)
        {
            setStringValue(1, value);
        }

        #endregion








        /**
        * Creates a new iterator if the index refers to a BDE that is a part of this BDE.
        * If not, <code>null</code> is returned.
        */
        protected override BdeIterator _createComponentIterator(int index)
        {
            // This entity has no nested components.
            return null;
        }

        /**
        * Returns meta data (for presentation) about this BDE.
        */
        protected override String getMetaData(int ItemIndex, int ProperyIndex)
        {
            try
            {
                // Bad indexes return null, and callers must handle that.
                return s_metaData[ItemIndex][ProperyIndex];
            }
            catch(Exception)
            {
                return null;
            }
        }

        /**
        * Calculates list of all properties that builds up this entity's primary key(s). To be used by managers.
        */
         internal static String _getPrimaryKeys(String sParentName)
         {
             String _primaryKeys = "";
           // The caller supplies the trailing dot in the prefix; for example
           // "InstallationGroup_V2." gives
           // "InstallationGroup_V2.ProblemByInstallationGroup.problemCode;".
           _primaryKeys += sParentName + PROBLEMCODE + ";";
         return _primaryKeys;
         }

    }
}
