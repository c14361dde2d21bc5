using System;
using System.Collections.Generic;
using GalraVio.Adapter.BdeImpl;
namespace InstallationGroupObjectShape
{
    /// <summary>
    /// An installation group whose key is installationGroupCode, with two child lists of problem
    /// and solution codes.
    /// </summary>
    public class InstallationGroup_V2 : BusinessDataEntity
    {
        /// <summary>
        /// Rows 1 to 3 are scalar properties and rows 4 and 5 are child components marked "Comp".
        /// The accessor indexes and the cases in _createComponentIterator depend on this order, so
        /// add new rows at the end.
        /// </summary>
        private static String[][] s_metaData =
        {/*ItemIndex : 0*/
        new String[] {"InstallationGroup_V2"},
        /*ItemIndex : 1*/
        new String[] {"description", "string", "maxLength:30", "minLength:1"},
        /*ItemIndex : 2*/
        new String[] {"installationGroupCode", "string", "maxLength:6", "minLength:1"},
        /*ItemIndex : 3*/
        new String[] {"laborRateCode", "string", "maxLength:3"},
        /*ItemIndex : 4*/
        new String[] {"ProblemByInstallationGroup", "Comp"},
        /*ItemIndex : 5*/
        new String[] {"SolutionByInstallationGroup", "Comp"},
        };

        #region public String names for all parts of the BDE-structure.

        /**
        * This is a set of Strings needed for instance to subscribe to any event in this BDE.
        * <br>You can use String's according to path to select what events to receive.
        * <br>A path is "partsSeperatedByDot.partsSeperatedByDoc" and each 'part' may consist of '*', a
        * name (of part of this BDE) or any search expression supported. The Strings defined below
        * contains the complete path.
        */
        public static String _ALL_ = "InstallationGroup_V2.*";
        /* Part at level 1 in this BDE. */
        public static String DESCRIPTION = "InstallationGroup_V2.description";
        /* Part at level 1 in this BDE. */
        public static String INSTALLATIONGROUPCODE = "InstallationGroup_V2.installationGroupCode";
        /* Part at level 1 in this BDE. */
        public static String LABORRATECODE = "InstallationGroup_V2.laborRateCode";
        #endregion



        /**
        * Constructor creates internal object, no BDE object is created.
        */
        internal InstallationGroup_V2() : base (s_metaData[0][ITEM_NAME])
        {
        }

        /**
        * Constructor.
        */
        public InstallationGroup_V2(string p_installationGroupCode) : base (s_metaData[0][ITEM_NAME])
        {
            // The group code is the primary key; it is set only through this constructor and
            // cannot be changed later.
            setInstallationGroupCode(p_installationGroupCode);
        }

        #region Methods for Component ProblemByInstallationGroup.

        /**
        * List all ProblemByInstallationGroup-s in this entity.
        */
        public ProblemByInstallationGroupIterator ListProblemByInstallationGroup()
        {
            // Index 4 is the ProblemByInstallationGroup row; the cast holds only while
            // _createComponentIterator returns this iterator type for 4.
            return (ProblemByInstallationGroupIterator)listComponents(4);
        }

        /**
        * Creates ProblemByInstallationGroup.
        */
        public ProblemByInstallationGroup CreateProblemByInstallationGroup(string
        p_problemCode)
        {
            // Only the key is set, so the new child is identified by its problem code before it is
            // registered with the parent.
            ProblemByInstallationGroup newProblemByInstallationGroup = new
            ProblemByInstallationGroup(p_problemCode);
            createComponent(newProblemByInstallationGroup);
            return newProblemByInstallationGroup;

        }

        /**
        * Creates new not initiated ProblemByInstallationGroup.
        */
        public ProblemByInstallationGroup CreateProblemByInstallationGroup()
        {
            // The child is created with no problem code; the caller has to fill it in before it
            // carries a key.
            ProblemByInstallationGroup newProblemByInstallationGroup = new ProblemByInstallationGroup();
            createComponent(newProblemByInstallationGroup);
            return newProblemByInstallationGroup;
        }

        /**
        * Change ProblemByInstallationGroup.
        */
        public ProblemByInstallationGroup ChangeProblemByInstallationGroup(string
        p_problemCode)
        {
            // A fresh object with the same key stands for the existing child; the key decides
            // which child is changed.
            ProblemByInstallationGroup changeProblemByInstallationGroup = new
            ProblemByInstallationGroup(p_problemCode);
            changeComponent(changeProblemByInstallationGroup);
            return changeProblemByInstallationGroup;
        }

        /**
        * Delete ProblemByInstallationGroup.
        */
        public void DeleteProblemByInstallationGroup(string
        p_problemCode)
        {
            // Deleting by key builds a temporary child that carries only the code, so no loaded
            // instance is needed.
            ProblemByInstallationGroup removeProblemByInstallationGroup = new
            ProblemByInstallationGroup(p_problemCode);
            deleteComponent(removeProblemByInstallationGroup);
        }

        /**
        * Delete ProblemByInstallationGroup.
        */
        public void DeleteProblemByInstallationGroup(ProblemByInstallationGroup
        componentToDelete)
        {
            // Unlike the overload that takes a code, this removes an instance the caller already
            // holds, such as one taken from the list iterator.
            deleteExistingComponent(componentToDelete);
        }
        #endregion

        #region Methods for Component SolutionByInstallationGroup.

        /**
        * List all SolutionByInstallationGroup-s in this entity.
        */
        public SolutionByInstallationGroupIterator ListSolutionByInstallationGroup()
        {
            // Index 5 is the SolutionByInstallationGroup row; this cast depends on the index 5
            // case in _createComponentIterator.
            return (SolutionByInstallationGroupIterator)listComponents(5);
        }

        /**
        * Creates SolutionByInstallationGroup.
        */
        public SolutionByInstallationGroup CreateSolutionByInstallationGroup(string
        p_solutionCode)
        {
            // Only the solution code is set before the child is registered with this group.
            SolutionByInstallationGroup newSolutionByInstallationGroup = new
            SolutionByInstallationGroup(p_solutionCode);
            createComponent(newSolutionByInstallationGroup);
            return newSolutionByInstallationGroup;

        }

        /**
        * Creates new not initiated SolutionByInstallationGroup.
        */
        public SolutionByInstallationGroup CreateSolutionByInstallationGroup()
        {
            // The child is created with an empty key; set a solution code before it is used.
            SolutionByInstallationGroup newSolutionByInstallationGroup = new
            SolutionByInstallationGroup();
            createComponent(newSolutionByInstallationGroup);
            return newSolutionByInstallationGroup;
        }

        /**
        * Change SolutionByInstallationGroup.
        */
        public SolutionByInstallationGroup ChangeSolutionByInstallationGroup(string
        p_solutionCode)
        {
            // The key alone picks the child to change; no other fields exist to carry.
            SolutionByInstallationGroup changeSolutionByInstallationGroup = new
            SolutionByInstallationGroup(p_solutionCode);
            changeComponent(changeSolutionByInstallationGroup);
            return changeSolutionByInstallationGroup;
        }

        /**
        * Delete SolutionByInstallationGroup.
        */
        public void DeleteSolutionByInstallationGroup(string
        p_solutionCode)
        {
            // A key-only object is enough to name the child that should be removed.
            SolutionByInstallationGroup removeSolutionByInstallationGroup = new
            SolutionByInstallationGroup(p_solutionCode);
            deleteComponent(removeSolutionByInstallationGroup);
        }

        /**
        * Delete SolutionByInstallationGroup.
        */
        public void DeleteSolutionByInstallationGroup(SolutionByInstallationGroup
        componentToDelete)
        {
            // This removes a child instance that is already held, in contrast to the
            // delete-by-code overload.
            deleteExistingComponent(componentToDelete);
        }
        #endregion


        #region Interface for property description.

        public string GetDescription()
        {
            // Description is optional, with minLength 1 and maxLength 30; call HasDescription to
            // tell unset apart from set.
            return getStringValue(1);

        }

        public void SetDescription(string value)
        {
            setStringValue(1, value);
        }

        public bool HasDescription()
        {
            return hasValue(1);
        }


        public void UnsetDescription()
        {
            unsetValue(1);
        }
        #endregion
        #region Interface for primary key.

        public string GetInstallationGroupCode()
        {
            // Index 2 is the key row; it comes after description in s_metaData because the rows
            // are in alphabetical order.
            return getStringValue(2);
        }

        private void setInstallationGroupCode(string value)
        {
            setStringValue(2, value);
        }

        #endregion
        #region Interface for property laborRateCode.

        public string GetLaborRateCode()
        {
            // Labour rate code has no minLength in the metadata, unlike the other string fields;
            // its maximum is 3.
            return getStringValue(3);

        }

        public void SetLaborRateCode(string value)
        {
            setStringValue(3, value);
        }

        public bool HasLaborRateCode()
        {
            return hasValue(3);
        }


        public void UnsetLaborRateCode()
        {
            unsetValue(3);
        }
        #endregion







        /**
        * Creates a new iterator if the index refers to a BDE that is a part of this BDE.
        * If not, <code>null</code> is returned.
        */
        protected override BdeIterator _createComponentIterator(int index)
        {
            // The cases must match the "Comp" rows in s_metaData; any other index gives null.
            switch(index)
            {
                case 4:
                    return new ProblemByInstallationGroupIterator();
                case 5:
                    return new SolutionByInstallationGroupIterator();
                default:
                    return null;
            }
        }

        /**
        * Returns meta data (for presentation) about this BDE.
        */
        protected override String getMetaData(int ItemIndex, int ProperyIndex)
        {
            // Out-of-range indexes return null instead of throwing.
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
           // Keys are listed with the group key first and the child keys after it, each child key
           // prefixed by this entity's name and a dot.
           _primaryKeys += sParentName + INSTALLATIONGROUPCODE + ";";
         // Gives "InstallationGroup_V2.ProblemByInstallationGroup.problemCode;".
         _primaryKeys += ProblemByInstallationGroup._getPrimaryKeys(s_metaData[0][ITEM_NAME] + ".");
         _primaryKeys += SolutionByInstallationGroup._getPrimaryKeys(s_metaData[0][ITEM_NAME] + ".");
         return _primaryKeys;
         }

    }
}
