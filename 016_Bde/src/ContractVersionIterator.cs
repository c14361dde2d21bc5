using GalraVio.Adapter.BdeImpl;

/** \file
This file is a part of business data object model SDK - C# language reference
implementation produced by code generation engine.
*/

public class ContractVersionIterator : BdeIterator {
        public ContractVersionIterator():base() {}

        /// <summary>
        /// Cast relies on _createBde producing ContractVersion; ServiceContract_V3 hands out this
        /// iterator for component index 11.
        /// </summary>
        public ContractVersion NextElement() {	
                return (ContractVersion) _nextElement();
        }
        
        /// @cond INTERNAL 	
	protected override BusinessDataEntity _createBde() {
		return new ContractVersion();
	}
	/// @endcond
}
