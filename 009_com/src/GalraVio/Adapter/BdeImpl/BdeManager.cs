using System;
using System.Runtime.InteropServices;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;
using com.solralio.bdeimpl;

/**
 * BDE library entry point. Initializes groups of predefined BDE classes. <BR>
 * The purpose of this class is to define a proxy to a BDE BusinessDataEntity managers.
 */
namespace GalraVio.Adapter.BdeImpl
{
    /// <summary>
    /// Abstract base for the typed managers, which supply the entity name, primary keys, entity and
    /// iterator factories. Every public call forwards to the native proxy manager and passes any
    /// failure to BdeException.reThrow.
    /// </summary>
    public abstract class BdeManager
    {
        /// <summary>
        /// Set only in the constructor. If construction failed and reThrow returned, it stays null
        /// and every later call fails.
        /// </summary>
        protected CPP_BdeProxyManager m_impl ;
        
        /// <summary>
        /// Called by show to wrap the proxy the native side returns in the concrete entity type.
        /// </summary>
        protected abstract BusinessDataEntity _createBde();
        /// <summary>
        /// Called by list to wrap the native iterator in the concrete iterator type.
        /// </summary>
        protected abstract BdeIterator _createIterator();
        protected abstract string      _getBdeName();
        /// <summary>
        /// Called from the base constructor, before any subclass constructor body runs, so
        /// overrides must not read subclass fields.
        /// </summary>
        protected abstract string      _getPrimaryKeys();

        /**
         * The time-out value in milliseconds.
         */
        public int Timeout
        {
            // Reads the same native value as GetTimeOut, but without the exception translation.
            get {
                return m_impl.getTimeOut();
            }
            // Unlike SetTimeOut, this setter passes the exception from the native call through
            // untranslated.
            set {
                m_impl.setTimeOut(value);
            }
        }

        /**
         * The number of BusinessDataEntities fetched at a time by an iterator.
         */
        public int IteratorFetchSize
        {
            // Same native value as GetIteratorFetchSize, with no exception translation.
            get {
                return m_impl.getIteratorFetchSize();
            }
            set {
                m_impl.setIteratorFetchSize(value);
            }
        }
        
        /**
         * Constructor of an instance of the manager.
         */
        public BdeManager()
        {
            // Both abstract getters run here, inside the base constructor. The native manager is
            // built from the subclass's keys and entity name.
            try{
                m_impl = new CPP_BdeProxyManager(_getPrimaryKeys(),_getBdeName());
            }catch(Exception cppException){
                // The code after the call expects reThrow to throw. Otherwise construction
                // completes with m_impl still null.
                BdeException.reThrow(cppException);
            }
        }
        

        /** 
         * Initialize will begin a transaction.  Backend specifies the name of the backend
         * to which the connection should be made.  If backend is passed in as NULL, the
         * connection will be made to the default backend.
         * @param backendComponentName The name of the backend component.
         * @throws BDEException
         */
        public void Initialize(string backendComponentName)
        {
            try{
                 // The native call receives the name unchanged, including null.
                 m_impl.initialize(backendComponentName);
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        } 

        /**
         * Sets the time-out value used in HTTP communication.
         * @param milliseconds time in milliseconds
         * @throws BDEException
         */
       public void SetTimeOut(long milliseconds)
       {
            try{
                // Narrows to int. Values above int.MaxValue milliseconds wrap to the wrong number
                // rather than failing; for example 2147483648 becomes -2147483648.
                m_impl.setTimeOut((int)milliseconds);
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
       }
       
        /**
         * Gets the time-out value used in HTTP communication.
         * @return time-out value in milliseconds
         * @throws BDEException
         */
       public long GetTimeOut()
       {
            try{
                // Widened from the native int, so the full stored value comes back.
                return m_impl.getTimeOut() ;
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
                // Reached only if reThrow returns without throwing. It then gives the caller 0.
                return 0;
            }
       }
       
        /**
         * Enables or disables sorting by primary keys for list() method.
         * <BR>
         * The initial value of this parameter is set in the manager constructor.
         * @param defaultSorting indicator to enable/disable primary key sorting
         * @throws BDEException
         */
       public void SetDefaultSorting([MarshalAs(UnmanagedType.U1)] bool defaultSorting)
       {
            try{
                m_impl.setDefaultSorting(defaultSorting);
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
       }
       
        /** 
         * Gets the number of BusinessDataEntities fetched by an iterator. 
         * <BR>
         * The default value may differ between BDE managers. It is specified in the 
         * BDE Toolkit Specification. Generally it has the value 50.
         * @return iterator fetch size
         * @throws BDEException
         */
       public int GetIteratorFetchSize()
       {
            try{
                return  m_impl.getIteratorFetchSize();
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
                // Reached only if reThrow returns. The caller then sees 0, which is not a valid
                // fetch size.
                return 0;

            }
       }
       
        /**
         * Sets the number of BusinessDataEntities fetched at a time by an iterator. 
         * The value of this parameter must be a positive integer.
         * @param iteratorSize iterator fetch size
         * @throws BDEException
         */
       public void SetIteratorFetchSize(int iteratorSize)
       {
           try{
               m_impl.setIteratorFetchSize(iteratorSize) ;
           }catch(Exception cppException){
               BdeException.reThrow(cppException);
           }
       }
       
        /**
         * Used to detect if HTTP communication with the server is established.
         * @throws BDEException
         */
        public void Ping()
        {
            try{
                m_impl.ping();
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }

        /** 
         * Close will close the transaction.
         */
        public void Close()
        {
            try {
                m_impl.close();
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }
        
        /** 
         * Load Filter to manager.
         * @param filter is an expression that defines the filter criteria.
         * @throws BDEException. 
         */
        public void SetFilter(IBdeFilter filter)
        { 
            try {
                // A null filter is passed on as null to the native manager. The native side
                // decides what that means.
                if (filter == null) {
                    m_impl.setFilter(null);
                }else{
                    // Only the BdeFilter implementation is accepted. Any other IBdeFilter throws
                    // InvalidCastException, which the catch then hands to reThrow.
                    m_impl.setFilter(((BdeFilter)filter).getImpl());
                }
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }
       
        /**
         * Returns the filter loaded to the manager.
         * @return null.
         */
	    public IBdeFilter GetFilter()
        {
            // Always null, even after SetFilter. The filter is held only on the native side.
            return null ;
        }
          
        /** 
         * Load the Selection to manager.
         * @param selection is an object that defines which attributes are loaded in the BDE's.
         * @throws BDEException.
         */
        public void SetSelection(IBdeSelection selection)
        {
            try {
                if (selection == null) {
                    m_impl.setSelection(null);
                }else{
                    // Only the BdeSelection implementation is accepted. Any other IBdeSelection
                    // fails the cast and goes to reThrow.
                    m_impl.setSelection(((BdeSelection)selection).getImpl());
                }
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }
        
        /**
         * Returns the selection loaded to the manager.
         * @return null.
         */
	    public IBdeSelection GetSelection()
        {
            // Always null, whatever was passed to SetSelection.
            return null ;
        }
            
        /**
         * Load the Processing Scope to manager.
         * @param processingScope is the processing scope to be used (full model or single entity).
         * @throws BDEException.
         */
        public void SetProcessingScope(ProcessingScope pProcessingScope)
        {
            try {
                // The native side receives the enum's underlying integer, so the enum values must
                // stay matched to the native codes.
                m_impl.setProcessingScope((int)pProcessingScope);
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }
             
        /**
         * Queries wether the manager has gathered any information about the last action. 
         * @return true if there is information about the last processing request, otherwise false.
         * @throws BDEException.
         */  
        [return: MarshalAs(UnmanagedType.U1)]
        public bool HasInformation()
        {
            try {
                    return  m_impl.hasInformation() ;
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
            // Reached only if reThrow returns. The caller then reads "no information".
            return false ;
        }

        /**
         * Clears the information.
         * @throws BDEException.
         */
        public void ClearInformation()
        {
            try{
                m_impl.clearInformation();
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }
    
        /**
         * Get the BDE manager's gathered information.
         * @return information about the last action performed.
         * @throws BDEException.
         */
        public IBdeMessageIterator GetInformation()
        {
            try {
                // The wrapper is created first and filled with the native iterator afterwards. If
                // getInformation throws, no iterator is returned.
                BdeMessageIterator iterator = new BdeMessageIterator() ;
                iterator.setImpl(m_impl.getInformation());
                return iterator;
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
            return null ;
        }
    
        /**
         * Should return true if the Processing Scope is supported for this manager.
         * @param processingScope is the processing scope to be used (full model or single entity).
         * @return true if the processing scope is supported, otherwise false.
         * @throws BDEException.
         */
        [return: MarshalAs(UnmanagedType.U1)]
	    public bool SupportsProcessingScope(ProcessingScope pProcessingScope)
        {
            try {
                // Same integer mapping of the scope as in SetProcessingScope.
                return m_impl.supportsProcessingScope((int)pProcessingScope);
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
            return false ;
        }      
        
        /**
         * Should return true if the data model ensures referential integrity.
         * @return true if referential integrity is supported, otherwise false.
         * @throws BDEException
         */
        [return: MarshalAs(UnmanagedType.U1)]
	    public bool SupportsReferentialIntegrity()
        {
            try {
                return m_impl.supportsReferentialIntegrity();
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
            return false ;
        }
        
        /**
         * Sets the automatic reference mode.<BR>
         * In automatic mode, every reference is set immediately or removed after it is
         * introduced or deleted, while in explicit mode (automaticReference = false) the 
         * references will be set at the execution of an action. Explicit mode is suitable when some 
         * inter-BDE calculations can occur during a session.
         * @param automaticReference if true automatic mode is set, otherwise explicit mode.
         * @throws BDEException.
         */
        public void AutomaticReferences([MarshalAs(UnmanagedType.U1)] bool pAutomaticReference)
        {
            try {
                m_impl.automaticReferences(pAutomaticReference);
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }

        /**
         * Creates the reference of the given bde.
         * @throws BDEException.
         */
        public void CreateReference(BusinessDataEntity bde)
        {
            try {
                m_impl.createReference(bde.getImpl());
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }         

        /**
         * Deletes the reference of the given bde.
         * @throws BDEException.
         */
        public void DeleteReference(BusinessDataEntity bde)
        {
            try {
                m_impl.deleteReference(bde.getImpl());
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }      

        /**
         * Add the current manager to a user session.
         * @param us is a reference to a user session.
         * @throws BDEException.
         */      
        private void addToUserSession(CPP_UserSession us)
        {
            try {
                m_impl.addToUserSession(us);
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }   
        }
        
        /// <summary>
        /// Lets other library classes hand this native manager to native calls.
        /// </summary>
        internal CPP_BdeProxyManager getImpl()
        {
            return m_impl;
        }
          
 
 
        /** 
        * Implementation of the list specification method. An internal iterator instance is created
        * using an object of this class to parametrize it. The iterator instance is
        * returned to the caller. The caller can use the iterator to fetch the instances of B_DE.
        *if maxNrOfObjects==0 ALL objects will be returned in the list.
        * @return iterator
        * @throws BDEException */
        protected BdeIterator list(int maxNrOfObjects) 
        {
            try {
                // The native iterator reads the manager's current filter, selection and fetch size
                // from m_impl. Set those before calling list. A maxNrOfObjects of 0 means no
                // limit.
                CPP_BdeProxyIterator cppIterator = new CPP_BdeProxyIterator(m_impl,maxNrOfObjects,_getBdeName());
                // The iterator is wrapped only after the native iterator is built. If native
                // construction fails, no iterator is returned.
                BdeIterator iterator = _createIterator();   
                iterator.setImpl(cppIterator);
                return iterator ;
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
                return null ;
            }
        }
    
    
        /** 
        * Implementation of the show method. A new B_DE instance with all specified attributes
        * is returned. If this operation is called with a B_DE instance of wrong type, the
        * execution terminates and this method returns a type specific BDEException.
        * @param BDE is an instance of the current B_DE type with at least all primary key attributes.
        * @return BDE
        * @throws BDEException */
        protected BusinessDataEntity show(BusinessDataEntity p_Bde) 
        {
           try{
                // A null p_Bde throws NullReferenceException here, which reThrow then converts.
                // The result is a new entity, and the argument is left unchanged.
                CPP_BdeProxy detail = m_impl.executeShow(p_Bde.getImpl());
                BusinessDataEntity bde = _createBde();
                bde.setImpl(detail);
                return bde ;
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
                return null ;
            }
        }
    
        /** 
        * Implementation of the create method. The B_DE instance will be created in the system based on the parameter
        * passed in. If this operation is called with a B_DE instance of wrong type, the
        * execution terminates and this method returns a type specific BDEException.
        * @param p_Bde is an instance of type B_DE.
        * @throws BDEException */        
        protected void create(BusinessDataEntity p_Bde) 
        {
            try{
                // The entity's native proxy is sent as it is. Only attributes already set on it
                // reach the back end.
                m_impl.executeCreate(p_Bde.getImpl());
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }

        /**
        * Implementation of the change method. The B_DE instance in the business system will be updated
        * according to the B_DE instance passed in.
        * @param p_Bde is an instance of type B_DE.
        * @throws BDEException */        
        protected void change(BusinessDataEntity p_Bde)
        {
            try{
                m_impl.executeChange(p_Bde.getImpl());
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }
    
        /**
        * Implementation of the delete method. The B_DE instance in the business system will be removed
        * according to the B_DE instance passed in. The B_DE in the system will
        * be identified on base of its primary key attributes.
        * @param p_Bde is an instance of type B_DE.
        * @throws BDEException */
        protected void _delete(BusinessDataEntity p_Bde) 
        {
            try{
                // The native call receives the entity's native proxy. Per the doc comment above,
                // the back end finds the record by its primary key attributes, so those must be
                // set.
                m_impl.executeDelete(p_Bde.getImpl());
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }
    
        /**
        * Implementation of the specific method. The method will be called in the B_DE manager in the business system.
        * @param p_Bde is an instance of type B_DE. 
        * @param methodName is the identifier of the specific method.
        * @throws BDEException */
        protected void _specific(BusinessDataEntity p_Bde, string methodName) 
        {
            try{
                // The method name is passed through unchecked. The back end decides whether the
                // name is valid.
                m_impl.executeSpecific(p_Bde.getImpl(), methodName);
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }    

        /*****************  GOT SPECIFIC CONTROL ATTRIBUTE  *****************/
    
        /**
         * Get specific control attribute based on attribute index.<BR>
         * Returning type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @return specified value.
         * @throws BDEException.
         */
        [return: MarshalAs(UnmanagedType.U1)]
        protected bool GetBoolSpecificControlAttribute(int iMetaIndex)
        {
            // Convert.ToBoolean accepts only "True" or "False" in any case, with surrounding
            // whitespace allowed. Any other text throws FormatException, and this method does not
            // translate that. A null value becomes false.
            return Convert.ToBoolean(GetStringSpecificControlAttribute(iMetaIndex)) ;
        }
        
        /**
         * Get specific control attribute based on attribute index.<BR>
         * Returning type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @return specified value.
         * @throws BDEException.
         */
        protected  byte GetByteSpecificControlAttribute(int iMetaIndex)
        {
            // Each typed getter reads the raw string first and parses it afterwards. Only parse
            // failures are logged before being rethrown.
            string s = GetStringSpecificControlAttribute(iMetaIndex);
            byte d=0;
            try{
                   // Byte.Parse uses the current culture. It rejects null, text that is not a
                   // number, and values outside 0..255; for example "256" raises
                   // OverflowException.
                   d = Byte.Parse(s);
            }catch(Exception ex){
                   CPP_Logger.errorMessage("Byte("+s+") parsing error, for meta index "+iMetaIndex);
                   BdeException.reThrow(ex);
            }
            return d;
        }
        
        /**
         * Get specific control attribute based on attribute index.<BR>
         * Returning type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @return specified value.
         * @throws BDEException.
         */
        protected  short GetShortSpecificControlAttribute(int iMetaIndex)
        {
            string s = GetStringSpecificControlAttribute(iMetaIndex);
            short d = 0;
            try{
                   // short.Parse uses the current culture. Values outside -32768..32767 overflow.
                   d = short.Parse(s);
            }catch(Exception ex){
                   CPP_Logger.errorMessage("Short("+s+") parsing error, for meta index "+iMetaIndex);   
                   BdeException.reThrow(ex);
            }
            return d;
        }

        /**
         * Get specific control attribute based on attribute index.<BR>
         * Returning type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @return specified value.
         * @throws BDEException.
         */
        protected  int GetIntSpecificControlAttribute(int iMetaIndex)
        {
            string s = GetStringSpecificControlAttribute(iMetaIndex);
            int d = 0;
            try{
                   // Int32.Parse uses the current culture. Null raises ArgumentNullException,
                   // which is also logged and rethrown.
                   d = Int32.Parse(s);
            }catch(Exception ex){
                   CPP_Logger.errorMessage("Int("+s+") parsing error, for meta index "+iMetaIndex);   
                   BdeException.reThrow(ex);
            }
            return d;
        }

        /**
         * Get specific control attribute based on attribute index.<BR>
         * Returning type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @return specified value.
         * @throws BDEException.
         */
        protected  long GetLongSpecificControlAttribute(int iMetaIndex)
        {
            string s = GetStringSpecificControlAttribute(iMetaIndex);
            long d = 0;
            try{
                   // Int64.Parse uses the current culture.
                   d = Int64.Parse(s);
            }catch(Exception ex){
                   CPP_Logger.errorMessage("Long("+s+") parsing error, for meta index "+iMetaIndex);   
                   BdeException.reThrow(ex);
            }
            return d;
        }

        /**
         * Get specific control attribute based on attribute index.<BR>
         * Returning type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @return specified value.
         * @throws BDEException.
         */
        protected  double GetDoubleSpecificControlAttribute(int iMetaIndex)
        {
            string s = GetStringSpecificControlAttribute(iMetaIndex);
            double d = 0;
            try{
                   // The invariant format means "1.5" always reads as 1.5, whatever the machine
                   // culture. The integer getters above do not use it.
                   d = (double)Convert.ChangeType(s,typeof(double),System.Globalization.NumberFormatInfo.InvariantInfo);
            }catch(Exception ex){
                   CPP_Logger.errorMessage("Double("+s+") parsing error, for meta index "+iMetaIndex);   
                   BdeException.reThrow(ex);
            }
            return d;
        }

        /**
         * Get specific control attribute based on attribute index.<BR>
         * Returning type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @return specified value.
         * @throws BDEException.
         */
        protected  float GetFloatSpecificControlAttribute(int iMetaIndex)
        {
            string s = GetStringSpecificControlAttribute(iMetaIndex);
            float d = 0;
            try{
                   // Invariant parsing, as in the double getter. The value is rounded to float
                   // precision.
                   d = (float)Convert.ChangeType(s,typeof(float),System.Globalization.NumberFormatInfo.InvariantInfo);
            }catch(Exception ex){
                   CPP_Logger.errorMessage("Float("+s+") parsing error, for meta index "+iMetaIndex);   
                   BdeException.reThrow(ex);
            }
            return d;
        }
    
        /**
         * Get specific control attribute based on attribute index.<BR>
         * Returning type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @return specified value.
         * @throws BDEException.
         */
        protected  decimal GetBigintegerSpecificControlAttribute(int iMetaIndex)
        {
            string s = GetStringSpecificControlAttribute(iMetaIndex);
            decimal d=0;
            try{
                // Convert.ToDecimal uses the current culture, unlike the double and float getters.
                // A null string gives 0 rather than an error.
                d = Convert.ToDecimal(s);
            }catch(Exception ex){
                   CPP_Logger.errorMessage("BigInteger("+s+") parsing error, for meta index "+iMetaIndex);   
                   BdeException.reThrow(ex);
            }

            return  d;
        }
    
        /**
         * Get specific control attribute based on attribute index.<BR>
         * Returning type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @return specified value.
         * @throws BDEException.
         */
        protected  decimal GetBigdecimalSpecificControlAttribute(int iMetaIndex)
        {
            string s = GetStringSpecificControlAttribute(iMetaIndex);
            decimal d=0;
            try{
                   // Current-culture parsing, and a null string gives 0, as in the BigInteger
                   // getter.
                   d = Convert.ToDecimal(s);
            }catch(Exception ex){
                   CPP_Logger.errorMessage("BigDecimal("+s+") parsing error, for meta index "+iMetaIndex);   
                   BdeException.reThrow(ex);
            }
            return d;
        }
    
        /**
         * Get specific control attribute based on attribute index.<BR>
         * Returning type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @return specified value.
         * @throws BDEException.
         */
        [return: MarshalAs(UnmanagedType.U2)]
        protected char GetCharSpecificControlAttribute(int iMetaIndex)
        {
            string s = GetStringSpecificControlAttribute(iMetaIndex);    
            char d=(char)0;
            try{
                // Convert.ToChar accepts only a string of exactly one character. "" or "ab" throws
                // FormatException.
                d = Convert.ToChar(s);
            }catch(Exception ex){
                   CPP_Logger.errorMessage("Char("+s+") parsing error, for meta index "+iMetaIndex);   
                   BdeException.reThrow(ex);
            }
            return d;
        }
        /**
         * Get specific control attribute based on attribute index.<BR>
         * Returning type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @return specified value.
         * @throws BDEException.
         */
        protected   string GetTextSpecificControlAttribute(int iMetaIndex)
        {
            return GetStringSpecificControlAttribute(iMetaIndex) ;
        }
        /**
         * Get specific control attribute based on attribute index.<BR>
         * Returning type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @return specified value.
         * @throws BDEException.
         */
        protected  string GetStringSpecificControlAttribute(int iMetaIndex)
        {
            string s = null ;
            try {
                    // The native value is returned unchanged, so it may be null.
                    s = m_impl.getSpecificControlAttribute(iMetaIndex);
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
            return s;
        }
       
        /**
         * Get specific control attribute based on attribute index.<BR>
         * Returning type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @return specified value.
         * @throws BDEException.
         */
        protected  DateTime GetDateSpecificControlAttribute(int iMetaIndex)
        {
            // DateTime.Parse uses the current culture, and failures here are neither logged nor
            // translated. .Date drops any time part; for example "2020-01-31T10:00" gives midnight
            // of that day.
            return DateTime.Parse(GetStringSpecificControlAttribute(iMetaIndex)).Date ;
        }
        
        /**
         * Get specific control attribute based on attribute index.<BR>
         * Returning type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @return specified value.
         * @throws BDEException.
         */
        protected  DateTime GetTimeSpecificControlAttribute(int iMetaIndex)
        {
            string s = GetStringSpecificControlAttribute(iMetaIndex);
            // The full DateTime comes back. For a time-only string such as "10:15:00", Parse fills
            // in today's date.
            return DateTime.Parse(s);
        }


        /*****************  SET SPECIFIC CONTROL ATTRIBUTE  *****************/

        /**
         * Set specific control attribute based on attribute index.<BR>
         * Attribute type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @param value is the value that should be set.
         * @throws BDEException.
         */
        protected  void SetBoolSpecificControlAttribute(int iMetaIndex,[MarshalAs(UnmanagedType.U1)]  bool value)
        {
            // Bool string concatenation gives "True" or "False". That round-trips through
            // GetBoolSpecificControlAttribute.
            SetStringSpecificControlAttribute(iMetaIndex, "" + value);
        }
        
        /**
         * Set specific control attribute based on attribute index.<BR>
         * Attribute type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @param value is the value that should be set.
         * @throws BDEException.
         */
        protected  void SetByteSpecificControlAttribute(int iMetaIndex,byte value)
        {
            SetStringSpecificControlAttribute(iMetaIndex, "" + value);
        }
        
        /**
         * Set specific control attribute based on attribute index.<BR>
         * Attribute type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @param value is the value that should be set.
         * @throws BDEException.
         */
        protected  void SetShortSpecificControlAttribute(int iMetaIndex,short value)
        {
            SetStringSpecificControlAttribute(iMetaIndex, "" + value);
        }

        /**
         * Set specific control attribute based on attribute index.<BR>
         * Attribute type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @param value is the value that should be set.
         * @throws BDEException.
         */
        protected  void SetIntSpecificControlAttribute(int iMetaIndex,int value)
        {
            SetStringSpecificControlAttribute(iMetaIndex, "" + value);
        }

        /**
         * Set specific control attribute based on attribute index.<BR>
         * Attribute type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @param value is the value that should be set.
         * @throws BDEException.
         */
        protected  void SetLongSpecificControlAttribute(int iMetaIndex,long value)
        {
            SetStringSpecificControlAttribute(iMetaIndex, "" + value);
        }
        
        /**
         * Set specific control attribute based on attribute index.<BR>
         * Attribute type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @param value is the value that should be set.
         * @throws BDEException.
         */
        protected  void SetBigintegerSpecificControlAttribute(int iMetaIndex,decimal value)
        {
            // Concatenation formats with the current culture, so the decimal separator may be a
            // comma. The getter then parses with the same culture on the same machine.
            SetStringSpecificControlAttribute(iMetaIndex, "" + value);
        }
        
        /**
         * Set specific control attribute based on attribute index.<BR>
         * Attribute type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @param value is the value that should be set.
         * @throws BDEException.
         */
        protected  void SetBigdecimalSpecificControlAttribute(int iMetaIndex,decimal value)
        {
            // Same current-culture formatting as the BigInteger setter.
            SetStringSpecificControlAttribute(iMetaIndex, "" + value);
        }
        
        /**
         * Set specific control attribute based on attribute index.<BR>
         * Attribute type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @param value is the value that should be set.
         * @throws BDEException.
         */
        protected  void SetCharSpecificControlAttribute(int iMetaIndex,[MarshalAs(UnmanagedType.U2)]  char value)
        {
            // Produces a one-character string, which is what GetCharSpecificControlAttribute
            // requires.
            SetStringSpecificControlAttribute(iMetaIndex, "" + value);
        }
        
        /**
         * Set specific control attribute based on attribute index.<BR>
         * Attribute type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @param value is the value that should be set.
         * @throws BDEException.
         */
        protected  void SetTextSpecificControlAttribute(int iMetaIndex,string value)
        {
            SetStringSpecificControlAttribute(iMetaIndex, value);
        }

        /**
         * Set specific control attribute based on attribute index.<BR>
         * Attribute type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @param value is the value that should be set.
         * @throws BDEException.
         */
        protected  void SetStringSpecificControlAttribute(int iMetaIndex,string value)
        {
            try{
                    // Every typed setter arrives here with the value already converted to text.
                    m_impl.setSpecificControlAttribute(iMetaIndex,value);
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }

        /**
         * Set specific control attribute based on attribute index.<BR>
         * Attribute type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @param value is the value that should be set.
         * @throws BDEException.
         */
        protected  void SetDateSpecificControlAttribute(int iMetaIndex,DateTime value)
        {
            // Only the date is written, in ISO form. The time part is discarded.
            SetStringSpecificControlAttribute(iMetaIndex, value.ToString("yyyy-MM-dd"));
        }
        
        /**
         * Set specific control attribute based on attribute index.<BR>
         * Attribute type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @param value is the value that should be set.
         * @throws BDEException.
         */
        protected  void SetTimeSpecificControlAttribute(int iMetaIndex,DateTime value)
        {
             // 24-hour clock. The date part and fractions of a second are discarded.
             SetStringSpecificControlAttribute(iMetaIndex, value.ToString("HH:mm:ss"));
        }
        
        /**
         * Set specific control attribute based on attribute index.<BR>
         * Attribute type specified in a comment.
         * @param iMetaIndex is specified meta index.
         * @param value is the value that should be set.
         * @throws BDEException.
         */
        protected  void SetDateTimeSpecificControlAttribute(int iMetaIndex, DateTime value)
        {
             // The literal Z is added without converting to UTC. A local time is therefore
             // labelled as UTC; for example local 10:00 is sent as "…T10:00:00Z".
             SetStringSpecificControlAttribute(iMetaIndex, value.ToString("yyyy\\-MM\\-dd\\THH:mm:ssZ"));
        }
        
        /**
         * Checks if specific control attribute is loaded in the cache.
         * @param iMetaIndex is specified meta index.
         * @return true if there is value, false if there is no value.
         * @throws BDEException.
         */
        [return: MarshalAs(UnmanagedType.U1)]
        protected  bool HasSpecificControlAttribute(int iMetaIndex)
        {
            try {
                    // The doc comment calls this a cache check, so false may only mean the value
                    // has not been loaded.
                    return m_impl.hasSpecificControlAttribute(iMetaIndex);
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
            return false;
        }
        
        /**
         * Unsets the specific control attribute.
         * @param iMetaIndex is specified meta index.
         * @throws BDEException.
         */
        protected  void UnsetSpecificControlAttribute(int iMetaIndex)
        {
            try {
                    m_impl.unSetSpecificControlAttribute(iMetaIndex);
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }
    }
}
