  using System;

  using GalraVio.Adapter;

  using GalraVio.Adapter.Bde;

  using GalraVio.Adapter.BdeImpl;

  

  public class Problem_V2 : BusinessDataEntity
  {
    // constructor
    internal Problem_V2() : base( s_metaData[0][ITEM_NAME] ) {}
    /// <summary>
    /// The problem code is the only key item and has no public setter, so it can only be fixed
    /// here; Show builds its lookup key through this constructor.
    /// </summary>
    public Problem_V2( string p_problemCode ) : base( s_metaData[0][ITEM_NAME] )
    {
      setProblemCode( p_problemCode );
    }

    //
    // Get and Set methods for items Description
    //
    public string GetDescription(){ return getStringValue( DESCRIPTION_IDX ); }
    public void   SetDescription( string value ){ setStringValue( DESCRIPTION_IDX, value ); }
    public bool   HasDescription(){ return hasValue( DESCRIPTION_IDX ); }
    public void   UnsetDescription(){ unsetValue( DESCRIPTION_IDX ); }

    //
    // Get and Set methods for items Priority
    //
    public byte GetPriority(){ return getByteValue( PRIORITY_IDX ); }
    public void SetPriority( byte value ){ setByteValue( PRIORITY_IDX, value ); }
    public bool HasPriority(){ return hasValue( PRIORITY_IDX ); }
    public void UnsetPriority(){ unsetValue( PRIORITY_IDX ); }

    //
    // Get and Set methods for items ProblemCode
    //
    public string GetProblemCode(){ return getStringValue( PROBLEMCODE_IDX ); }
    /// <summary>
    /// Kept private so the key cannot change after construction.
    /// </summary>
    private void   setProblemCode( string value ){ setStringValue( PROBLEMCODE_IDX, value ); }

    //
    // Get and Set methods for items UsedAsActualProblem
    //
    public string GetUsedAsActualProblem(){ return getStringValue( USEDASACTUALPROBLEM_IDX ); }
    public void   SetUsedAsActualProblem( string value ){ setStringValue( USEDASACTUALPROBLEM_IDX, value ); }
    public bool   HasUsedAsActualProblem(){ return hasValue( USEDASACTUALPROBLEM_IDX ); }
    public void   UnsetUsedAsActualProblem(){ unsetValue( USEDASACTUALPROBLEM_IDX ); }

    //
    // Get and Set methods for items UsedAsExpectedProblem
    //
    public string GetUsedAsExpectedProblem(){ return getStringValue( USEDASEXPECTEDPROBLEM_IDX ); }
    public void   SetUsedAsExpectedProblem( string value ){ setStringValue( USEDASEXPECTEDPROBLEM_IDX, value ); }
    public bool   HasUsedAsExpectedProblem(){ return hasValue( USEDASEXPECTEDPROBLEM_IDX ); }
    public void   UnsetUsedAsExpectedProblem(){ unsetValue( USEDASEXPECTEDPROBLEM_IDX ); }

    //
    // Get and Set methods for items UsedAsReportedProblem
    //
    public string GetUsedAsReportedProblem(){ return getStringValue( USEDASREPORTEDPROBLEM_IDX ); }
    public void   SetUsedAsReportedProblem( string value ){ setStringValue( USEDASREPORTEDPROBLEM_IDX, value ); }
    public bool   HasUsedAsReportedProblem(){ return hasValue( USEDASREPORTEDPROBLEM_IDX ); }
    public void   UnsetUsedAsReportedProblem(){ unsetValue( USEDASREPORTEDPROBLEM_IDX ); }



    //
    // Overridden methods from BusinessDataEntity
    //
    protected override BdeIterator _createComponentIterator( int index )
    {
      // This entity has no child components, so there is never an iterator to hand out for any
      // index.
      return null;
    }

    protected override string getMetaData( int ItemIndex, int ProperyIndex )
    {
      try
      {
        // An out-of-range item or property index throws inside the array lookup and is turned into
        // null, so callers read a missing property as null instead of catching an exception.
        return s_metaData[ItemIndex][ProperyIndex];
      }
      catch (Exception)
      {
        return null;
      }
    }

    internal static string _getPrimaryKeys( string sParentName )
    {
      string result = "";
      // With an empty parent name this yields "Problem_V2.problemCode;"; a non-empty parent name
      // is put directly in front of that qualified name.
      result = result + sParentName + PROBLEMCODE + ";";
      return result;
    }

    static Problem_V2()
    {
      // Row 0 holds only the entity name used by the constructors; rows 1 to 6 line up with the
      // *_IDX constants, so adding an item means a new row here and a matching index constant.
      string[][] metaData = new string[7][];
      metaData[0] = new string[] { "Problem_V2" };
      metaData[1] = new string[] { "description", "string", "maxLength:30", "minLength:1"  };
      // A byte setter accepts up to 255, but the metadata allows only two digits, so values above
      // 99 fall outside this description.
      metaData[2] = new string[] { "priority", "byte", "totalDigits:2"  };
      metaData[3] = new string[] { "problemCode", "string", "maxLength:10", "minLength:1" };
      // The flag items accept only the listed enumeration values, so set "no" or "yes" rather than
      // a boolean text.
      metaData[4] = new string[] { "usedAsActualProblem", "string", "enumeration:no", "enumeration:yes"  };
      metaData[5] = new string[] { "usedAsExpectedProblem", "string", "enumeration:no", "enumeration:yes"  };
      metaData[6] = new string[] { "usedAsReportedProblem", "string", "enumeration:no", "enumeration:yes"  };
      s_metaData = metaData;
    }

    
    /// <summary>
    /// Assigned once by the static constructor before any instance or member can use it.
    /// </summary>
    private static string[][] s_metaData;
    private const int DESCRIPTION_IDX = 1;
    private const int PRIORITY_IDX = 2;
    private const int PROBLEMCODE_IDX = 3;
    private const int USEDASACTUALPROBLEM_IDX = 4;
    private const int USEDASEXPECTEDPROBLEM_IDX = 5;
    private const int USEDASREPORTEDPROBLEM_IDX = 6;
    /// <summary>
    /// The public name strings are qualified with the entity name, matching row 0 of the metadata
    /// table.
    /// </summary>
    public static string _ALL_ = "Problem_V2.*";
    public static string DESCRIPTION = "Problem_V2.description";
    public static string PRIORITY = "Problem_V2.priority";
    public static string PROBLEMCODE = "Problem_V2.problemCode";
    public static string USEDASACTUALPROBLEM = "Problem_V2.usedAsActualProblem";
    public static string USEDASEXPECTEDPROBLEM = "Problem_V2.usedAsExpectedProblem";
    public static string USEDASREPORTEDPROBLEM = "Problem_V2.usedAsReportedProblem";
  }

  public class Problem_V2Manager : BdeManager
  {
    /// <summary>
    /// Default constructor for class Problem_V2Manager.
    /// </summary>
    public Problem_V2Manager(){}

    /// <summary>
    /// Returns an iterator for the all Problem_V2 objects the end-user is allowed to see.
    /// </summary>
    public Problem_V2Iterator List(){ return (Problem_V2Iterator) base.list( -1 ); }

    /// <summary>
    /// Returns an iterator for not more than maxNrOfObjects Problem_V2 objects.
    /// </summary>
    /// <param name="maxNrOfObjects">This parameter defines the maximum number of Problem_V2 objects for this list (0 or negative number means no limit).</param>
    public Problem_V2Iterator List( int maxNrOfObjects ){ return (Problem_V2Iterator) base.list( maxNrOfObjects ); }

    /// <summary>
    /// Returns an instance of class Problem_V2 as a result of a read operation execution
    /// based on the specified key fields.
    /// </summary>
    /// <param name="p_problemCode">Used to set 'problemCode'.</param>
    public Problem_V2 Show( string p_problemCode ) { return (Problem_V2) base.show( new Problem_V2( p_problemCode ) ); }

    /// <summary>
    /// The control is cast to BusinessDataEntity, so the object passed must also derive from it or
    /// the cast throws.
    /// </summary>
    public void SubscribeEvent( IPublishControl publishControl ){ base._specific( (BusinessDataEntity) publishControl, "SubscribeEvent" ); }

    public void UnSubscribeEvent( IPublishControl publishControl ){ base._specific( (BusinessDataEntity) publishControl, "UnSubscribeEvent" ); }

    public void SubscribeList( IPublishControl publishControl ){ base._specific( (BusinessDataEntity) publishControl, "SubscribeList" ); }

    /// <summary>
    /// The manager and the iterator both create blank entities through the internal constructor,
    /// leaving the key unset until the read fills it.
    /// </summary>
    protected override BusinessDataEntity _createBde(){ return new Problem_V2(); }
    protected override BdeIterator _createIterator(){ return new Problem_V2Iterator(); }
    protected override string _getBdeName(){ return "Problem_V2"; }
    protected override string _getPrimaryKeys()
    {
      // The key string is built once and cached in a static shared by all managers; building it
      // twice gives the same value, so a race only repeats the work.
      if ( _primaryKeys == null )
        _primaryKeys = Problem_V2._getPrimaryKeys( "" );
      return _primaryKeys;
    }
    private static string _primaryKeys = null;
  }

  //
  // Class for iterating Problem_V2 objects.
  //
  public class Problem_V2Iterator : BdeIterator
  {
    /// <summary>
    /// Default contructor for the Problem_V2Iterator.
    /// </summary>
    public Problem_V2Iterator(){}

    /// <summary>
    /// Returns the next 'Problem_V2' element from Problem_V2Iterator
    /// </summary>
    public Problem_V2 NextElement() { return (Problem_V2) _nextElement(); }

    protected override BusinessDataEntity _createBde(){ return new Problem_V2(); }
  }
