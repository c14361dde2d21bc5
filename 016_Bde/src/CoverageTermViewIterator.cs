using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

/** \file
This file is a part of business data object model SDK - C# language reference
implementation produced by code generation engine.
*/

public class CoverageTermViewIterator : BdeIterator {
        public CoverageTermViewIterator():base() {}

        /// <summary>
        /// The cast holds only because _createBde returns a CoverageTermView for every element this
        /// iterator yields.
        /// </summary>
        public CoverageTermView NextElement() {	
                return (CoverageTermView) _nextElement();
        }
        
        /// @cond INTERNAL 	
	protected override BusinessDataEntity _createBde() {
		return new CoverageTermView();
	}
	/// @endcond
}
