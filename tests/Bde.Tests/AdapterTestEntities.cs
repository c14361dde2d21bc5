/*
 * Defines an entity, its component type, their iterators and a manager that mirror generated
 * adapter classes, so the adapter tests can drive BusinessDataEntity and BdeManager directly. Each
 * TestItem field is addressed by an index that selects a row of its metadata table, and the typed
 * accessors pass that index to the base class's getters and setters. TestItemManager.For stores a
 * BDE name for the current thread and the private constructor copies it, so each test works on its
 * own data set. The manager then builds entities, iterators, key lists and its own name from that
 * stored name.
 */
using System;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

namespace Bde.Tests
{
  /// <summary>
  /// A small entity like the generated ones; its BDE name is given, so each test keeps its own data.
  /// </summary>
  public class TestItem : BusinessDataEntity
  {
    /// <summary>
    /// Each constant is the row of s_metaData that describes the field. Row 0 holds the entity
    /// name, so fields start at 1. For example CODE = 1 selects { "code", "string", "maxLength:10"
    /// }, and PART and ADDRESS select the component row and the complex-value row.
    /// </summary>
    public const int CODE = 1, NAME = 2, FLAG = 3, BYTE = 4, SHORT = 5, INT = 6, LONG = 7, DOUBLE = 8, FLOAT = 9,
      DECIMAL = 10, CHAR = 11, DATE = 12, TIME = 13, DATETIME = 14, LIMIT = 15, PART = 16, ADDRESS = 17;
    /// <summary>
    /// Rows are { attribute name, type } with an optional third facet entry, so a row has two or
    /// three strings. getMetaData returns null for any index past the end of a row or of the table.
    /// </summary>
    private static readonly string[][] s_metaData = {
      new[] { "TestItem" }, new[] { "code", "string", "maxLength:10" }, new[] { "name", "string" },
      new[] { "flag", "boolean" }, new[] { "b", "byte" }, new[] { "s", "short" }, new[] { "i", "int" },
      new[] { "l", "long" }, new[] { "d", "double" }, new[] { "f", "float" }, new[] { "m", "decimal" },
      new[] { "c", "char" }, new[] { "date", "date" }, new[] { "time", "time" }, new[] { "dateTime", "dateTime" },
      new[] { "limit", "int" }, new[] { "TestPart", "Comp" }, new[] { "address", "TestAddress" } };

    public TestItem(string bdeName) : base(bdeName) { }
    /// <summary>
    /// The key constructor fills CODE at once, so TestItem(name, code) on its own is enough to
    /// show, change or delete by key.
    /// </summary>
    public TestItem(string bdeName, string code) : base(bdeName) { Set(CODE, code); }

    /// <summary>
    /// Lists the primary-key attribute paths, each ending in ';'. Keys("CrudTest") gives
    /// "CrudTest.code;CrudTest.TestPart.partNo;", which is the item's own code and then the partNo
    /// of its TestPart components.
    /// </summary>
    public static string Keys(string bdeName) { return bdeName + ".code;" + bdeName + ".TestPart.partNo;"; }

    /// <summary>
    /// Untyped string access by field index. It also lets callers store raw text that the typed
    /// getters then have to parse.
    /// </summary>
    public string Get(int i) { return getStringValue(i); }
    public void Set(int i, string v) { setStringValue(i, v); }
    public bool Has(int i) { return hasValue(i); }
    public bool GetBool() { return getBoolValue(FLAG); }
    public void SetBool(bool v) { setBoolValue(FLAG, v); }
    public byte GetByte() { return getByteValue(BYTE); }
    public void SetByte(byte v) { setByteValue(BYTE, v); }
    public short GetShort() { return getShortValue(SHORT); }
    public void SetShort(short v) { setShortValue(SHORT, v); }
    public int GetInt() { return getIntValue(INT); }
    public void SetInt(int v) { setIntValue(INT, v); }
    public long GetLong() { return getLongValue(LONG); }
    public void SetLong(long v) { setLongValue(LONG, v); }
    public double GetDouble() { return getDoubleValue(DOUBLE); }
    public void SetDouble(double v) { setDoubleValue(DOUBLE, v); }
    /// <summary>
    /// Float is read by parsing the field's text, which the tests store through Set(FLOAT, ...).
    /// </summary>
    public float GetFloat() { return getFloatValue(FLOAT); }
    public decimal GetDecimal() { return getBigdecimalValue(DECIMAL); }
    public void SetDecimal(decimal v) { setBigdecimalValue(DECIMAL, v); }
    public char GetChar() { return getCharValue(CHAR); }
    public void SetChar(char v) { setCharValue(CHAR, v); }
    public DateTime GetDate() { return getDateValue(DATE); }
    public void SetDate(DateTime v) { setDateValue(DATE, v); }
    public DateTime GetTime() { return getTimeValue(TIME); }
    public void SetTime(DateTime v) { setTimeValue(TIME, v); }
    public DateTime GetDateTime() { return getDateTimeValue(DATETIME); }
    public void SetDateTime(DateTime v) { setDateTimeValue(DATETIME, v); }

    /// <summary>
    /// The cast holds because _createComponentIterator returns a TestPartIterator for every index.
    /// </summary>
    public TestPartIterator ListParts() { return (TestPartIterator)listComponents(PART); }
    public bool HasPart() { return hasComponent(PART); }
    /// <summary>
    /// Passes an empty TestPart for getComponent to fill. The tests find it filled from the first
    /// stored part.
    /// </summary>
    public TestPart GetPart() { TestPart p = new TestPart(); getComponent(PART, p); return p; }
    /// <summary>
    /// CreatePart, ChangePart and DeletePart(string) record the action on this parent under the
    /// given partNo. The tests see the action take effect when the parent is passed to the
    /// manager's Create or Change, and the returned part can still be filled until then.
    /// </summary>
    public TestPart CreatePart(string partNo) { TestPart p = new TestPart(partNo); createComponent(p); return p; }
    public TestPart ChangePart(string partNo) { TestPart p = new TestPart(partNo); changeComponent(p); return p; }
    public void DeletePart(string partNo) { deleteComponent(new TestPart(partNo)); }
    /// <summary>
    /// Takes a part obtained from this entity, such as one from ListParts, rather than a new one
    /// built from a partNo.
    /// </summary>
    public void DeletePart(TestPart p) { deleteExistingComponent(p); }
    /// <summary>
    /// The complex value is read into a new TestPart and written from a TestPart.
    /// </summary>
    public TestPart GetAddress() { TestPart a = new TestPart(); getComplexValue(ADDRESS, a); return a; }
    public void SetAddress(TestPart a) { setComplexValue(ADDRESS, a); }

    /// <summary>
    /// Every component index gets a TestPartIterator, which the cast in ListParts relies on.
    /// </summary>
    protected override BdeIterator _createComponentIterator(int index) { return new TestPartIterator(); }
    protected override string getMetaData(int item, int property)
    {
      // Indexes out of range are turned into null by catching the exception. getMetaData(2, 2)
      // looks past { "name", "string" } and returns null, as it does for any item past 17.
      try { return s_metaData[item][property]; } catch (Exception) { return null; }
    }
  }

  /// <summary>
  /// Component (and complex value) of TestItem, keyed by partNo.
  /// </summary>
  public class TestPart : BusinessDataEntity
  {
    private static readonly string[][] s_metaData = { new[] { "TestPart" }, new[] { "partNo", "string" }, new[] { "qty", "int" } };

    public TestPart() : base("TestPart") { }
    public TestPart(string partNo) : base("TestPart") { setStringValue(1, partNo); }
    public string GetPartNo() { return getStringValue(1); }
    public int GetQty() { return getIntValue(2); }
    public void SetQty(int v) { setIntValue(2, v); }

    /// <summary>
    /// TestPart has no components of its own, so no iterator is made.
    /// </summary>
    protected override BdeIterator _createComponentIterator(int index) { return null; }
    protected override string getMetaData(int item, int property)
    {
      // Uses the same lookup as TestItem: row 1 is partNo and row 2 is qty, matching the indexes
      // the accessors use.
      try { return s_metaData[item][property]; } catch (Exception) { return null; }
    }
  }

  public class TestItemIterator : BdeIterator
  {
    public TestItem NextElement() { return (TestItem)_nextElement(); }
    /// <summary>
    /// Supplies the blank entity that the base iterator fills. It is always named "TestItem".
    /// </summary>
    protected override BusinessDataEntity _createBde() { return new TestItem("TestItem"); }
  }

  public class TestPartIterator : BdeIterator
  {
    public TestPart NextElement() { return (TestPart)_nextElement(); }
    protected override BusinessDataEntity _createBde() { return new TestPart(); }
  }

  /// <summary>
  /// A manager like the generated ones for a TestItem of the given BDE name.
  /// </summary>
  public class TestItemManager : BdeManager
  {
    /// <summary>
    /// Carries the name from For to the private constructor. Because it is ThreadStatic, a test
    /// running on another thread cannot overwrite it between the assignment and the constructor.
    /// </summary>
    [ThreadStatic] private static string s_bdeName;
    private string m_bdeName;

    /// <summary>
    /// Copies the name For has just set, so each manager keeps its own name after later For calls
    /// change s_bdeName.
    /// </summary>
    private TestItemManager() { m_bdeName = s_bdeName; }

    /// <summary>
    /// Order matters: the name must be in s_bdeName before the constructor runs, because the
    /// constructor has no parameter to receive it.
    /// </summary>
    public static TestItemManager For(string bdeName)
    {
      s_bdeName = bdeName;
      return new TestItemManager();
    }

    /// <summary>
    /// -1 asks for no limit. The tests find that List(0) also returns every entity.
    /// </summary>
    public TestItemIterator List() { return (TestItemIterator)list(-1); }
    public TestItemIterator List(int max) { return (TestItemIterator)list(max); }
    /// <summary>
    /// Builds a key-only TestItem with this manager's name and lets the base show fill it.
    /// </summary>
    public TestItem Show(string code) { return (TestItem)show(new TestItem(m_bdeName, code)); }
    public void Create(TestItem bde) { create(bde); }
    public void Change(TestItem bde) { change(bde); }
    public void Delete(TestItem bde) { _delete(bde); }
    /// <summary>
    /// Passes the control to the base under the operation name "SubscribeEvent", which the tests
    /// read back as the information message code. The cast requires the IPublishControl to be a
    /// BusinessDataEntity, as the toolkit's control is in the tests.
    /// </summary>
    public void SubscribeEvent(IPublishControl pc) { _specific((BusinessDataEntity)pc, "SubscribeEvent"); }
    /// <summary>
    /// Specific control attributes are stored by index. The tests find that a string stored at an
    /// index makes the int getter throw BdeException, and that an unset index reads as null.
    /// </summary>
    public string GetControl(int i) { return GetStringSpecificControlAttribute(i); }
    public void SetControl(int i, string v) { SetStringSpecificControlAttribute(i, v); }
    public int GetIntControl(int i) { return GetIntSpecificControlAttribute(i); }
    public void SetIntControl(int i, int v) { SetIntSpecificControlAttribute(i, v); }
    public bool HasControl(int i) { return HasSpecificControlAttribute(i); }
    public void UnsetControl(int i) { UnsetSpecificControlAttribute(i); }

    protected override BusinessDataEntity _createBde() { return new TestItem(m_bdeName); }
    protected override BdeIterator _createIterator() { return new TestItemIterator(); }
    /// <summary>
    /// Falls back to the thread's s_bdeName while m_bdeName is still null. That is the case if the
    /// base constructor calls this method, because the base constructor runs before this
    /// constructor's body assigns m_bdeName.
    /// </summary>
    protected override string _getBdeName() { return m_bdeName ?? s_bdeName; }
    protected override string _getPrimaryKeys() { return TestItem.Keys(m_bdeName ?? s_bdeName); }
  }
}
