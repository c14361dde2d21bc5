using System;
using GalraVio.Adapter.BdeImpl;
namespace InstallationGroupObjectShape
{
    public class SolutionByInstallationGroup : BusinessDataEntity
    {
        /// <summary>
        /// Row 0 holds only the entity name; each later row is one property: name, type, then
        /// length limits. The row number is the index passed to getStringValue and setStringValue.
        /// </summary>
        private static String[][] s_metaData =
        {/*ItemIndex : 0*/
        new String[] {"SolutionByInstallationGroup"},
        /*ItemIndex : 1*/
        new String[] {"solutionCode", "string", "maxLength:10", "minLength:1"},
        };

        #region public String names for all parts of the BDE-structure.

        /**
        * This is a set of Strings needed for instance to subscribe to any event in this BDE.
        * <br>You can use String's according to path to select what events to receive.
        * <br>A path is "partsSeperatedByDot.partsSeperatedByDoc" and each 'part' may consist of '*', a
        * name (of part of this BDE) or any search expression supported. The Strings defined below
        * contains the complete path.
        */
        public static String _ALL_ = "SolutionByInstallationGroup.*";
        /* Part at level 1 in this BDE. */
        public static String SOLUTIONCODE = "SolutionByInstallationGroup.solutionCode";
        #endregion



        /**
        * Constructor creates internal object, no BDE object is created.
        */
        internal SolutionByInstallationGroup() : base (s_metaData[0][ITEM_NAME])
        {
        }

        /**
        * Constructor.
        */
        public SolutionByInstallationGroup(string p_solutionCode) : base (s_metaData[0][ITEM_NAME])
        {
            // The code is the only key of this entity, so it is set once here and has no public
            // setter afterwards.
            setSolutionCode(p_solutionCode);
        }

        #region Interface for primary key.

        public string GetSolutionCode()
        {
            // Index 1 must match the "solutionCode" row in s_metaData; moving that row without
            // changing this index reads another property.
            return getStringValue(1);
        }

        private void setSolutionCode(string value)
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
            // This entity has no child components, so no index has an iterator.
            return null;
        }

        /**
        * Returns meta data (for presentation) about this BDE.
        */
        protected override String getMetaData(int ItemIndex, int ProperyIndex)
        {
            // Any index outside the table, row or column, yields null instead of throwing, so
            // callers must treat null as "no such metadata".
            try
            {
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
           // The parent prefix is prepended as given, so the caller must end it with a dot; for
           // example "InstallationGroup_V2." gives
           // "InstallationGroup_V2.SolutionByInstallationGroup.solutionCode;".
           _primaryKeys += sParentName + SOLUTIONCODE + ";";
         // Each key ends in a semicolon, so results from several entities can be joined by plain
         // concatenation.
         return _primaryKeys;
         }

    }
}
