using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

/** \file
This file is a part of business data object model SDK - C# language reference
implementation produced by code generation engine.
*/

public class TermTotalIterator : BdeIterator {
        public TermTotalIterator():base() {}

        /// <summary>
        /// Casts the element produced by the base iterator; _createBde below decides its type, so
        /// the two must stay in step.
        /// </summary>
        public TermTotal NextElement() {	
                return (TermTotal) _nextElement();
        }
        
        /// @cond INTERNAL 	
	protected override BusinessDataEntity _createBde() {
		return new TermTotal();
	}
	/// @endcond
}
