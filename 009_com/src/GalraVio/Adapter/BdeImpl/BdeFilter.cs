using System;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;
using com.solralio.bdeimpl;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GalraVio.Adapter.BdeImpl
{
    public partial class BdeFilter : IBdeFilter
    {
        /// <summary>
        /// Common base type, so the public filter API can accept any expression kind.
        /// </summary>
        public class Expression : IBdeFilterExpression
        {
        }
    
        public partial class LogicalExpression : BdeFilter.Expression
        {
            private CPP_BdeFilter.CPP_LogicalExpression m_impl;

            public LogicalExpression(CPP_BdeFilter.CPP_LogicalExpression p_impl)
            {
                m_impl = p_impl;
            }

            public CPP_BdeFilter.CPP_LogicalExpression getImpl()
            {
                return m_impl;
            }
        }
    
        public partial class ComparisonExpression : BdeFilter.Expression
        {
            private CPP_BdeFilter.CPP_ComparisonExpression m_impl;

            public ComparisonExpression(CPP_BdeFilter.CPP_ComparisonExpression p_impl)
            {
                m_impl = p_impl;
            }

            public CPP_BdeFilter.CPP_ComparisonExpression getImpl()
            {
                return m_impl ;
            }
        }

        public partial class AttributeComparisonExpression : BdeFilter.Expression
        {
            private CPP_BdeFilter.CPP_AttributeComparisonExpression m_impl;

            public AttributeComparisonExpression(CPP_BdeFilter.CPP_AttributeComparisonExpression p_impl)
            {
                m_impl = p_impl;
            }

            public CPP_BdeFilter.CPP_AttributeComparisonExpression getImpl()
            {
                return m_impl;
            }
        }

        /// <summary>
        /// The operator names the native filter receives.
        /// </summary>
        private static string LIKE = "like";
        //  comparison types ------------------------------------------------------------
        private static string EQUAL = "equal";
        private static string NOT_EQUAL = "notEqual";
        private static string LESS = "less";
        private static string LESS_OR_EQUAL = "lessOrEqual";
        private static string GREATER = "greater";
        private static string GREATER_OR_EQUAL = "greaterOrEqual";
    
        /// <summary>
        /// Supplied by the Toolkit. Every expression built by this filter comes from this native
        /// object.
        /// </summary>
        private CPP_BdeFilter m_impl ;
        
        // -------------------- helper methods --------------------
        
        private IBdeFilterExpression createLogicalExpression(string oper, IBdeFilterExpression ice1, IBdeFilterExpression ice2) {
            // An operand of no known expression type, such as null, stays null here and goes to
            // the native call as null.
            CPP_BdeFilter.CPP_Expression exp1 = null, exp2 = null;
            IBdeFilterExpression expression = null;
    
            try { 
                    if (ice1 is BdeFilter.LogicalExpression) {
                        exp1 = ((BdeFilter.LogicalExpression)ice1).getImpl();
                    }
                    if (ice1 is BdeFilter.ComparisonExpression) {
                        exp1 = ((BdeFilter.ComparisonExpression)ice1).getImpl();
                    }
                    if (ice1 is BdeFilter.AttributeComparisonExpression) {
                        exp1 = ((BdeFilter.AttributeComparisonExpression)ice1).getImpl();
                    }
                    if (ice2 is BdeFilter.LogicalExpression) {
                        exp2 = ((BdeFilter.LogicalExpression)ice2).getImpl();
                    }
                    if (ice2 is BdeFilter.ComparisonExpression) {
                        exp2 = ((BdeFilter.ComparisonExpression)ice2).getImpl();
                    }
                    if (ice2 is BdeFilter.AttributeComparisonExpression) {
                        exp2 = ((BdeFilter.AttributeComparisonExpression)ice2).getImpl();
                    }
                    // oper is the lowercase "and" or "or" text passed by the public methods.
                    expression = new BdeFilter.LogicalExpression(m_impl.createLogicalExpression(oper,exp1,exp2));
            }catch(Exception cppException){        
               BdeException.reThrow(cppException);
               expression = null ;
            }
            return expression;
       }

        private IBdeFilterExpression createComparisonExpression(string oper, string attr, string value) {
            IBdeFilterExpression expression = null;
            // A null value becomes a fixed marker string, so the native filter receives a value in
            // place of null.
            if( value == null)
                value = "_#_N_U_L_L_#_";
            try {
                    expression = new BdeFilter.ComparisonExpression(m_impl.createComparisonExpression(oper,attr,value));
            }catch(Exception cppException) {
                BdeException.reThrow(cppException);
                expression = null ;
            }
            return expression;
        }
    
        /// <summary>
        /// The second argument is another attribute's name, not a literal. The null marker is not
        /// applied here.
        /// </summary>
        private IBdeFilterExpression createAttributeComparisonExpression(string oper, string attr, string value)
        {
            IBdeFilterExpression expression = null;
            try {
                    expression = new BdeFilter.AttributeComparisonExpression(m_impl.createAttributeComparisonExpression(oper,attr,value));
            }catch(Exception cppException) {
                BdeException.reThrow(cppException);
                expression = null ;
            }
            return expression ;
        }
   
        // -------------------- end of helper methods --------------------
    
        public BdeFilter(CPP_BdeFilter p_impl) {
            m_impl = p_impl;
        }

        /**
         * Set a new filter expression to the filter. Every comparison contains only four elements: comparison type, left value, comparison
         * operation and right value.
         * @param expression
         * @throws BDEException
         */
        public virtual void SetExpression(IBdeFilterExpression expression) {
            // Any other expression, such as null, leaves exp null, and null is what gets set.
            CPP_BdeFilter.CPP_Expression exp = null;
        
            if (expression is BdeFilter.LogicalExpression) {
                exp = ((BdeFilter.LogicalExpression)expression).getImpl();
            }
            if (expression is BdeFilter.ComparisonExpression) {
                exp =  ((BdeFilter.ComparisonExpression)expression).getImpl() ;
            }
            if (expression is BdeFilter.AttributeComparisonExpression) {
                exp = ((BdeFilter.AttributeComparisonExpression)expression).getImpl();
            }
        
        

            try {
                m_impl.setExpression(exp);
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }
        
        /**
         * Creates an 'AND' expression between the expressions. An expression can returned by any specific
         * method for creating the expression in question.
         * @param expression1 
         * @param expression2 
         * @return result of expression 'AND'ed by expressions
         * @throws BDEException
         */
        public virtual IBdeFilterExpression CreateLogicalAnd(IBdeFilterExpression expression1, IBdeFilterExpression expression2) {
            return createLogicalExpression("and",expression1, expression2);
        }
    
        /**
         * Creates an 'OR' expression between the expressions. An expression can returned by any specific
         * method for creating the expression in question.
         * @param expression1 
         * @param expression2 
         * @return result of expression 'OR'ed by expressions
         * @throws BDEException 
         */
        public virtual IBdeFilterExpression CreateLogicalOr(IBdeFilterExpression expression1, IBdeFilterExpression expression2) {
            return createLogicalExpression("or", expression1, expression2);
        }
    
        /**
        * Defines an "Equal" ('=') comparison.
         * @param attribute 
        * @param value 
        * @return result of logical expression equal
        * @throws BDEException
        */
        public virtual IBdeFilterExpression CreateComparisonEqual(string attribute, string value) {
            return createComparisonExpression(EQUAL,attribute,value);
        }
    
        /**
         * Defines an "Not Equal" ('!=') comparison comparison.
         * @param attribute 
         * @param value 
         * @return result of logical expression Not Equal
         * @throws BDEException 
         */
        public virtual IBdeFilterExpression CreateComparisonNotEqual(string attribute, string value){
            return createComparisonExpression(NOT_EQUAL,attribute,value);
        }
    
        /**
         * Searches value using comparison "Less" ('<') comparison.
         * @param attribute 
         * @param value 
         * @return result of logical expression "Less"
         * @throws BDEException 
         */
        public virtual IBdeFilterExpression CreateComparisonLess(string attribute, string value){
            return createComparisonExpression(LESS,attribute,value);
        }
    
        /**
         * Searches value using comparison "Less or Equal" ('<=') comparison.
         * @param attribute 
         * @param value 
         * @return result of logical expression "Less or Equal"
         * @throws BDEException 
         */
        public virtual IBdeFilterExpression CreateComparisonLessOrEqual(string attribute, string value){
            return createComparisonExpression(LESS_OR_EQUAL,attribute,value);        
        }
    
        /**
         * Searches value using "Greater" ('>') comparison.
         * @param attribute 
         * @param value 
         * @return result of logical expression "Greater"
         * @throws BDEException 
         */
        public virtual IBdeFilterExpression CreateComparisonGreater(string attribute, string value){
            return createComparisonExpression(GREATER,attribute,value);
        }
    
        /**
         * Searches value using "Greater or Equal" ('>=') comparison.
         * @param attribute 
         * @param value 
         * @return result of logical expression "Greater or Equal"
         * @throws BDEException 
         */
        public virtual IBdeFilterExpression CreateComparisonGreaterOrEqual(string attribute, string value){
            return createComparisonExpression(GREATER_OR_EQUAL,attribute,value);
        }
    
        /**
         * Searches value using "Like" comparison.
         * @param attribute 
         * @param value 
         * @return result of logical expression "Like"
         * @throws BDEException 
         */
        public virtual IBdeFilterExpression CreateComparisonLike(string attribute, string value){
            return createComparisonExpression(LIKE,attribute,value);
        }
    
        /**
         * Creates a new link between expressions.
         * @param attribute1 
         * @param attribute2 
         * @return result of compare "Equal"
         * @throws BDEException 
         */
        public virtual IBdeFilterExpression CreateAttributeComparisonEqual(string attribute1, string attribute2){
            return createAttributeComparisonExpression(EQUAL,attribute1,attribute2);
        }
   
        /**
        * Creates a new link between expressions.
        * @param attribute1 
        * @param attribute2 
        * @return result of compare "Not Equal"
        * @throws BDEException 
        */
        public virtual IBdeFilterExpression CreateAttributeComparisonNotEqual(string attribute1, string attribute2){
            return createAttributeComparisonExpression(NOT_EQUAL,attribute1,attribute2);
        }

        /**
         * Creates a new link between expressions.
         * @param attribute1 
         * @param attribute2 
         * @return result of compare "Less"
         * @throws BDEException 
         */
        public virtual IBdeFilterExpression CreateAttributeComparisonLess(string attribute1, string attribute2){
            return createAttributeComparisonExpression(LESS,attribute1,attribute2);
        }
    
        /**
         * Creates a new link between expressions.
         * @param attribute1 
         * @param attribute2 
         * @return result of compare "Less or Equal"
         * @throws BDEException 
         */
        public virtual IBdeFilterExpression CreateAttributeComparisonLessOrEqual(string attribute1, string attribute2){
            return createAttributeComparisonExpression(LESS_OR_EQUAL,attribute1,attribute2);
        }
    
        /**
         * Creates a new link between expressions.
         * @param attribute1 
         * @param attribute2 
         * @return result of compare "Greater"
         * @throws BDEException 
         */
        public virtual IBdeFilterExpression CreateAttributeComparisonGreater(string attribute1, string attribute2){
            return createAttributeComparisonExpression(GREATER,attribute1,attribute2);
        }
    
        /**
         * Creates a new link between expressions.
         * @param attribute1 
         * @param attribute2 
         * @return result of compare "Greater or Equal"
         * @throws BDEException 
         */
        public virtual IBdeFilterExpression CreateAttributeComparisonGreaterOrEqual(string attribute1, string attribute2){
            return createAttributeComparisonExpression(GREATER_OR_EQUAL,attribute1,attribute2);
        }
    
        /**
         * Creates a new link between expressions.
         * @param attribute1 
         * @param attribute2 
         * @return result of compare "Like"
         * @throws BDEException 
         */
        public virtual IBdeFilterExpression CreateAttributeComparisonLike(string attribute1, string attribute2){
            return createAttributeComparisonExpression(LIKE,attribute1,attribute2);
        }

        /// <summary>
        /// Used by BdeManager.SetFilter to pass the native filter to the manager.
        /// </summary>
        internal CPP_BdeFilter getImpl()
        {
            return m_impl;
        }
    }
}
