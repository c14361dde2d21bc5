/*
 * Exercises the adapter's toolkit, sessions, managers, entities and messages end to end through
 * TestItem and TestItemManager. Each test passes its own BDE name to TestItemManager.For and to
 * every entity it builds, so what one test stores cannot appear in another test's lists or key
 * lookups. Item builds a filled entity and Codes drains an iterator into its keys; most tests use
 * the two together to create entities, list them and compare key sequences. Tests that switch the
 * thread culture restore it in finally, so a failing assertion cannot leave the culture changed
 * for later tests on the same thread.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Threading;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;
using GalraVio.Adapter.Boi;
using Xunit;

namespace Bde.Tests
{
  public class AdapterTests
  {
    /// <summary>
    /// Fills INT with i and stores limit twice: in the LONG field and, as text, in LIMIT. The
    /// filter tests compare i with limit, so Item(..., 2, 2) is the only one of their entities
    /// where the two are equal.
    /// </summary>
    private static TestItem Item(string bdeName, string code, string name, int i, int limit)
    {
      TestItem item = new TestItem(bdeName, code);
      item.Set(TestItem.NAME, name);
      item.SetInt(i);
      item.SetLong(limit);
      item.Set(TestItem.LIMIT, "" + limit);
      return item;
    }

    /// <summary>
    /// Drains the iterator, so an iterator can be used only once. Keys come back in the order the
    /// iterator yields them.
    /// </summary>
    private static List<string> Codes(TestItemIterator it)
    {
      List<string> codes = new List<string>();
      while (it.HasMoreElements())
        codes.Add(it.NextElement().Get(TestItem.CODE));
      return codes;
    }

    [Fact]
    public void ToolkitGivesSessionsAndRefusesLicenceOverride()
    {
      BdeToolkit toolkit = BdeToolkit.GetDefaultToolkit();
      // The default toolkit is one shared instance.
      Assert.Same(toolkit, BdeToolkit.GetDefaultToolkit());
      IUserSession session = toolkit.CreateUserSession("anna", "secret");
      Assert.Equal("anna", session.GetUserName());
      // Without arguments, a session takes the process's user name.
      Assert.Equal(Environment.UserName, toolkit.CreateUserSession().GetUserName());
      session.AddManager(TestItemManager.For("SessionTest"));
      // Both forms of licence override are refused with BdeException, even after a manager has
      // been added to the session.
      Assert.Throws<BdeException>(() => session.EnableLicenseOverride("KEY-1234"));
      Assert.Throws<BdeException>(() => session.EnableLicenseOverrideWithId("KEY-1234", 7));
    }

    [Fact]
    public void CreateShowChangeDelete()
    {
      TestItemManager manager = TestItemManager.For("CrudTest");
      manager.Create(Item("CrudTest", "K1", "first", 1, 5));
      TestItem shown = manager.Show("K1");
      Assert.Equal("first", shown.Get(TestItem.NAME));

      // This change entity carries only the key and NAME. The next Show still reads INT as 1, so
      // fields left unset in a change keep their stored values.
      TestItem change = new TestItem("CrudTest", "K1");
      change.Set(TestItem.NAME, "second");
      manager.Change(change);
      shown = manager.Show("K1");
      Assert.Equal("second", shown.Get(TestItem.NAME));
      Assert.Equal(1, shown.GetInt());

      manager.Delete(new TestItem("CrudTest", "K1"));
      // After the delete, Show fails with a BdeResultException. Its message has code NotFound,
      // type error, and the missing key in its text.
      BdeResultException ex = Assert.Throws<BdeResultException>(() => manager.Show("K1"));
      IBdeMessage message = ex.GetBdeMessage();
      Assert.Equal("NotFound", message.GetMessageCode());
      Assert.Equal("error", message.GetMessageType());
      Assert.Contains("K1", message.GetMessageText());
    }

    [Fact]
    public void CreateOfExistingKeyAndChangeOrDeleteOfMissingOneFail()
    {
      TestItemManager manager = TestItemManager.For("CrudErrorTest");
      manager.Create(Item("CrudErrorTest", "K1", "first", 1, 5));
      // A second Create with an existing key is refused as AlreadyExists, and the stored name
      // stays "first".
      Assert.Equal("AlreadyExists", Assert.Throws<BdeResultException>(
        () => manager.Create(Item("CrudErrorTest", "K1", "again", 2, 5))).GetBdeMessage().GetMessageCode());
      Assert.Equal("first", manager.Show("K1").Get(TestItem.NAME));
      // K2 was never created, so Change and Delete both throw rather than doing nothing.
      Assert.Throws<BdeResultException>(() => manager.Change(new TestItem("CrudErrorTest", "K2")));
      Assert.Throws<BdeResultException>(() => manager.Delete(new TestItem("CrudErrorTest", "K2")));
    }

    [Fact]
    public void ValueLongerThanItsMaxLengthIsRefused()
    {
      TestItemManager manager = TestItemManager.For("FacetTest");
      // The code "ELEVEN-LONG" has 11 characters against the maxLength:10 facet of the code row,
      // so Create fails with InvalidValue.
      Assert.Equal("InvalidValue", Assert.Throws<BdeResultException>(
        () => manager.Create(Item("FacetTest", "ELEVEN-LONG", "n", 1, 1))).GetBdeMessage().GetMessageCode());
      // The refused entity was not stored either.
      Assert.Throws<BdeResultException>(() => manager.Show("ELEVEN-LONG"));
    }

    [Fact]
    public void CreateAndDeleteReferenceLeaveTheManagerOpen()
    {
      TestItemManager manager = TestItemManager.For("ReferenceTest");
      TestItem item = Item("ReferenceTest", "R1", "linked", 1, 1);
      // With automatic references off, the reference is created and deleted by explicit calls.
      // Deleting the reference leaves the entity readable, as the second Show confirms.
      manager.AutomaticReferences(false);
      manager.Create(item);
      manager.CreateReference(item);
      Assert.Equal("linked", manager.Show("R1").Get(TestItem.NAME));
      manager.DeleteReference(item);
      Assert.Equal("linked", manager.Show("R1").Get(TestItem.NAME));
    }

    [Fact]
    public void CallsAfterCloseFailWithCommunicationException()
    {
      TestItemManager manager = TestItemManager.For("CloseTest");
      // Ping succeeds while the manager is open. After Close, every call tried here fails with
      // BdeCommunicationException rather than BdeResultException.
      manager.Ping();
      manager.Close();
      Assert.Throws<BdeCommunicationException>(() => manager.Show("K1"));
      Assert.Throws<BdeCommunicationException>(() => manager.List());
      Assert.Throws<BdeCommunicationException>(() => manager.Ping());
    }

    [Fact]
    public void ListWithAndWithoutLimit()
    {
      TestItemManager manager = TestItemManager.For("ListTest");
      foreach (string code in new[] { "C", "A", "B" })
        manager.Create(Item("ListTest", code, "n" + code, 1, 1));
      // The entities were created in the order C, A, B but list as A, B, C, so the default list is
      // sorted by key.
      Assert.Equal(new[] { "A", "B", "C" }, Codes(manager.List()));
      Assert.Equal(new[] { "A", "B" }, Codes(manager.List(2)));
      // A limit of 0 returns all three, like no limit. A limit of 2 keeps the first two in key
      // order.
      Assert.Equal(3, Codes(manager.List(0)).Count);
    }

    [Fact]
    public void FiltersSelectEntities()
    {
      // i is 1, 2 and 3 for A, B and C while limit is 2 for all three, so both value comparisons
      // and attribute comparisons split at B.
      TestItemManager manager = TestItemManager.For("FilterTest");
      manager.Create(Item("FilterTest", "A", "apple", 1, 2));
      manager.Create(Item("FilterTest", "B", "banana", 2, 2));
      manager.Create(Item("FilterTest", "C", "cherry", 3, 2));
      IBdeFilter f = BdeToolkit.GetDefaultToolkit().CreateBdeFilter();
      // Replaces the expression on the same filter, installs the filter again and lists. Each
      // assertion therefore sees only its own expression.
      Func<IBdeFilterExpression, List<string>> list = e => { f.SetExpression(e); manager.SetFilter(f); return Codes(manager.List()); };

      Assert.Equal(new[] { "B" }, list(f.CreateComparisonEqual("FilterTest.i", "2")));
      Assert.Equal(new[] { "A", "C" }, list(f.CreateComparisonNotEqual("FilterTest.i", "2")));
      Assert.Equal(new[] { "A" }, list(f.CreateComparisonLess("FilterTest.i", "2")));
      Assert.Equal(new[] { "A", "B" }, list(f.CreateComparisonLessOrEqual("FilterTest.i", "2")));
      Assert.Equal(new[] { "C" }, list(f.CreateComparisonGreater("FilterTest.i", "2")));
      Assert.Equal(new[] { "B", "C" }, list(f.CreateComparisonGreaterOrEqual("FilterTest.i", "2")));
      // Like uses % as a wildcard: "b%" matches only banana, and "%a%" further down matches apple
      // and banana but not cherry.
      Assert.Equal(new[] { "B" }, list(f.CreateComparisonLike("FilterTest.name", "b%")));
      // Attribute comparisons compare two fields of the same entity. i equals limit only for B (2
      // = 2), and only C has the greater i (3 > 2).
      Assert.Equal(new[] { "B" }, list(f.CreateAttributeComparisonEqual("FilterTest.i", "FilterTest.limit")));
      Assert.Equal(new[] { "C" }, list(f.CreateAttributeComparisonGreater("FilterTest.i", "FilterTest.limit")));
      // Or joins the two sets: C from i > limit and A from i = 1.
      Assert.Equal(new[] { "A", "C" }, list(f.CreateLogicalOr(f.CreateAttributeComparisonGreater("FilterTest.i", "FilterTest.limit"),
                                                               f.CreateComparisonEqual("FilterTest.i", "1"))));
      // And keeps only the entities that meet both conditions. Apple and banana contain "a", and
      // of those only B has i >= limit; A has 1 < 2.
      Assert.Equal(new[] { "B" }, list(f.CreateLogicalAnd(f.CreateComparisonLike("FilterTest.name", "%a%"),
                                                          f.CreateAttributeComparisonGreaterOrEqual("FilterTest.i", "FilterTest.limit"))));
      // description has no row in TestItem's metadata. Comparing it with "x" matches nothing,
      // while comparing it with null matches every entity.
      Assert.Empty(list(f.CreateComparisonEqual("FilterTest.description", "x")));
      Assert.Equal(new[] { "A", "B", "C" }, list(f.CreateComparisonEqual("FilterTest.description", null)));
      // A null filter removes filtering, so all three entities list again.
      manager.SetFilter(null);
      Assert.Equal(3, Codes(manager.List()).Count);
    }

    [Fact]
    public void SelectionLoadsKeysAndSelectedAttributes()
    {
      TestItemManager manager = TestItemManager.For("SelectTest");
      manager.Create(Item("SelectTest", "A", "apple", 1, 2));
      IBdeSelection selection = BdeToolkit.GetDefaultToolkit().CreateBdeSelection();
      // Only name is selected. The test shows that the key code is loaded anyway, while INT is
      // left without a value.
      selection.AddSelection("SelectTest.name");
      manager.SetSelection(selection);
      TestItem item = manager.List().NextElement();
      Assert.Equal("A", item.Get(TestItem.CODE));
      Assert.Equal("apple", item.Get(TestItem.NAME));
      Assert.False(item.Has(TestItem.INT));
    }

    [Fact]
    public void ForeignFilterIsRefusedAsBdeException()
    {
      TestItemManager manager = TestItemManager.For("ForeignFilterTest");
      // A filter not made by the toolkit is refused with BdeException when it is set.
      Assert.Throws<BdeException>(() => manager.SetFilter(new ForeignFilter()));
    }

    /// <summary>
    /// Implements IBdeFilter with no behaviour: every factory method returns null. Its only use is
    /// to be handed to SetFilter.
    /// </summary>
    private class ForeignFilter : IBdeFilter
    {
      public void SetExpression(IBdeFilterExpression e) { }
      public IBdeFilterExpression CreateLogicalAnd(IBdeFilterExpression a, IBdeFilterExpression b) { return null; }
      public IBdeFilterExpression CreateLogicalOr(IBdeFilterExpression a, IBdeFilterExpression b) { return null; }
      public IBdeFilterExpression CreateComparisonEqual(string a, string v) { return null; }
      public IBdeFilterExpression CreateComparisonNotEqual(string a, string v) { return null; }
      public IBdeFilterExpression CreateComparisonLess(string a, string v) { return null; }
      public IBdeFilterExpression CreateComparisonLessOrEqual(string a, string v) { return null; }
      public IBdeFilterExpression CreateComparisonGreater(string a, string v) { return null; }
      public IBdeFilterExpression CreateComparisonGreaterOrEqual(string a, string v) { return null; }
      public IBdeFilterExpression CreateComparisonLike(string a, string v) { return null; }
      public IBdeFilterExpression CreateAttributeComparisonEqual(string a, string b) { return null; }
      public IBdeFilterExpression CreateAttributeComparisonNotEqual(string a, string b) { return null; }
      public IBdeFilterExpression CreateAttributeComparisonLess(string a, string b) { return null; }
      public IBdeFilterExpression CreateAttributeComparisonLessOrEqual(string a, string b) { return null; }
      public IBdeFilterExpression CreateAttributeComparisonGreater(string a, string b) { return null; }
      public IBdeFilterExpression CreateAttributeComparisonGreaterOrEqual(string a, string b) { return null; }
      public IBdeFilterExpression CreateAttributeComparisonLike(string a, string b) { return null; }
    }

    [Fact]
    public void ComponentsAndComplexValuesThroughTheirParent()
    {
      TestItemManager manager = TestItemManager.For("CompTest");
      TestItem item = Item("CompTest", "P", "parent", 1, 1);
      // Registered first, filled afterwards: the values count as they are when the parent is created.
      TestPart p1 = item.CreatePart("1");
      TestPart p2 = item.CreatePart("2");
      p1.SetQty(10);
      p2.SetQty(20);
      TestPart address = new TestPart("addr");
      address.SetQty(7);
      item.SetAddress(address);
      // One Create stores the parent together with both registered parts and its address.
      manager.Create(item);

      TestItem shown = manager.Show("P");
      Assert.True(shown.HasPart());
      // GetPart returns "1", the first of the two stored parts.
      Assert.Equal("1", shown.GetPart().GetPartNo());
      Assert.Equal(7, shown.GetAddress().GetQty());

      // One Change applies three component actions together: part 2 is changed, part 1 is deleted
      // and part 3 is created, giving 2=25 and 3=30.
      TestPart changed = shown.ChangePart("2");
      changed.SetQty(25);
      shown.DeletePart("1");
      shown.CreatePart("3").SetQty(30);
      manager.Change(shown);

      TestPartIterator parts = manager.Show("P").ListParts();
      List<string> seen = new List<string>();
      while (parts.HasMoreElements())
      {
        TestPart part = parts.NextElement();
        seen.Add(part.GetPartNo() + "=" + part.GetQty());
      }
      Assert.Equal(new[] { "2=25", "3=30" }, seen);

      TestItem again = manager.Show("P");
      TestPartIterator it = again.ListParts();
      // Parts taken from the listing of the same entity are deleted by instance, and both
      // deletions take effect in the single Change.
      again.DeletePart(it.NextElement());
      again.DeletePart(it.NextElement());
      manager.Change(again);
      Assert.False(manager.Show("P").HasPart());
    }

    [Fact]
    public void InformationTellsWhatTheLastActionDid()
    {
      TestItemManager manager = TestItemManager.For("InfoTest");
      // A new manager has no information until an action adds some.
      Assert.False(manager.HasInformation());
      manager.Create(Item("InfoTest", "K1", "n", 1, 1));
      Assert.True(manager.HasInformation());
      IBdeMessageIterator info = manager.GetInformation();
      IBdeMessage message = info.NextElement();
      // Create leaves exactly one message.
      Assert.False(info.HasMoreElements());
      Assert.Equal("Created", message.GetMessageCode());
      Assert.Equal("information", message.GetMessageType());
      Assert.True(message.HasMessageDetails());
      IBdeMessage detail = message.GetMessageDetails().GetMessages().NextElement();
      // The detail lists the key fields as name=value;. ToString joins the BDE name, " created: "
      // and that detail.
      Assert.Equal("code=K1;", detail.GetMessageText());
      Assert.Equal("InfoTest created: code=K1;", message.ToString());
      // ClearInformation empties the list again.
      manager.ClearInformation();
      Assert.False(manager.HasInformation());
    }

    [Fact]
    public void PublishControlOptionsAndSubscribe()
    {
      IPublishControl pc = BdeToolkit.GetDefaultToolkit().CreatePublishControl("consumer1");
      pc.SetMaxNumberOfObjects(5);
      pc.SetAlternativeSorting();
      pc.SetEventBatchSize(10);
      pc.SetDestination("queue");
      pc.SetUnion();
      pc.SetUnionTimeout(30);
      // Every option that was set reports itself as present.
      Assert.True(pc.HasMaxNumberOfObjects() && pc.HasAlternativeSorting() && pc.HasEventBatchSize()
                  && pc.HasDestination() && pc.HasUnion() && pc.HasUnionTimeout());

      TestItemManager manager = TestItemManager.For("PublishTest");
      manager.SubscribeEvent(pc);
      // The subscription's information message repeats the control's settings as name=value pairs,
      // with the boolean written as True.
      IBdeMessage message = manager.GetInformation().NextElement();
      Assert.Equal("SubscribeEvent", message.GetMessageCode());
      string detail = message.GetMessageDetails().GetMessages().NextElement().GetMessageText();
      Assert.Contains("eventConsumer=consumer1", detail);
      Assert.Contains("maxNumberOfObjects=5", detail);
      Assert.Contains("alternativeSorting=True", detail);

      pc.UnsetMaxNumberOfObjects();
      pc.UnsetAlternativeSorting();
      pc.UnsetEventBatchSize();
      pc.UnsetDestination();
      pc.UnsetUnion();
      // No unset call is made for the union timeout here; setting -1 is what makes HasUnionTimeout
      // false, as the next assertion checks.
      pc.SetUnionTimeout(-1);
      Assert.False(pc.HasMaxNumberOfObjects() || pc.HasAlternativeSorting() || pc.HasEventBatchSize()
                   || pc.HasDestination() || pc.HasUnion() || pc.HasUnionTimeout());
      // After a timeout of 0 is set, UnsetUnionTimeout still leaves the timeout absent.
      pc.SetUnionTimeout(0);
      pc.UnsetUnionTimeout();
      Assert.False(pc.HasUnionTimeout());
    }

    [Fact]
    public void TypedValuesReadBackWhatWasWritten()
    {
      // Saved so that the finally block can restore the thread's culture.
      CultureInfo culture = Thread.CurrentThread.CurrentCulture;
      // A culture with a decimal comma: the invariant double text must still read back.
      Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE");
      try
      {
        TestItemManager manager = TestItemManager.For("TypedTest");
        TestItem item = new TestItem("TypedTest", "T");
        DateTime when = new DateTime(2021, 3, 4, 13, 5, 9);
        item.SetBool(true);
        // The values sit near the edges of their types: 200 needs an unsigned byte, -2000000000 is
        // close to int's minimum, and 9000000000 is beyond int's range. Each value must therefore
        // keep its own width.
        item.SetByte(200);
        item.SetShort(-12345);
        item.SetInt(-2000000000);
        item.SetLong(9000000000L);
        item.SetDouble(1234.5678);
        // Float is stored as text with a dot separator and must still read back through GetFloat
        // under de-DE.
        item.Set(TestItem.FLOAT, "2.5");
        item.SetDecimal(12.34m);
        item.SetChar('x');
        item.SetDate(when);
        item.SetTime(when);
        item.SetDateTime(when);
        manager.Create(item);

        TestItem shown = manager.Show("T");
        Assert.True(shown.GetBool());
        Assert.Equal(200, shown.GetByte());
        Assert.Equal(-12345, shown.GetShort());
        Assert.Equal(-2000000000, shown.GetInt());
        Assert.Equal(9000000000L, shown.GetLong());
        Assert.Equal(1234.5678, shown.GetDouble());
        Assert.Equal(2.5f, shown.GetFloat());
        Assert.Equal(12.34m, shown.GetDecimal());
        Assert.Equal('x', shown.GetChar());
        // Date and time fields are compared only in the part they hold: the date for DATE and the
        // time of day for TIME.
        Assert.Equal(when.Date, shown.GetDate());
        Assert.Equal(when.TimeOfDay, shown.GetTime().TimeOfDay);
        Assert.Equal(when, shown.GetDateTime());
      }
      finally
      {
        Thread.CurrentThread.CurrentCulture = culture;
      }
    }

    /// <summary>
    /// The cultures differ in separators and calendar; th-TH, for example, defaults to the Thai
    /// Buddhist calendar, whose year numbers differ from Gregorian ones. The value must still read
    /// back as the same instant.
    /// </summary>
    [Theory]
    [InlineData("fi-FI")]
    [InlineData("th-TH")]
    [InlineData("de-DE")]
    [InlineData("en-US")]
    public void DateTimeReadsBackUnshiftedUnderTheCurrentCulture(string name)
    {
      CultureInfo culture = Thread.CurrentThread.CurrentCulture;
      // The setter writes its pattern with the current culture's time separator and calendar.
      Thread.CurrentThread.CurrentCulture = new CultureInfo(name);
      try
      {
        // No manager is involved: the value is written and read back on the same entity under the
        // culture being tested.
        TestItem item = new TestItem("DateTimeTest", "D");
        DateTime when = new DateTime(2021, 3, 4, 13, 5, 9);
        item.SetDateTime(when);
        Assert.Equal(when, item.GetDateTime());
      }
      finally
      {
        Thread.CurrentThread.CurrentCulture = culture;
      }
    }

    [Fact]
    public void MalformedValuesRaiseBdeException()
    {
      // Set stores raw text without checking it against the field type, so the typed getters fail
      // while parsing, with BdeException.
      TestItem item = new TestItem("MalformedTest", "M");
      item.Set(TestItem.INT, "abc");
      item.Set(TestItem.DOUBLE, "1.2.3");
      // Two characters cannot be read as one char.
      item.Set(TestItem.CHAR, "xy");
      item.Set(TestItem.DATETIME, "yesterday");
      Assert.Throws<BdeException>(() => item.GetInt());
      Assert.Throws<BdeException>(() => item.GetDouble());
      Assert.Throws<BdeException>(() => item.GetChar());
      Assert.Throws<BdeException>(() => item.GetDateTime());
    }

    [Fact]
    public void ManagerSettingsAndSpecificControlAttributes()
    {
      TestItemManager manager = TestItemManager.For("SettingsTest");
      // Initialize accepts null.
      manager.Initialize(null);
      manager.SetTimeOut(1500);
      Assert.Equal(1500, manager.GetTimeOut());
      // The property and GetIteratorFetchSize read the same setting. A fetch size of 0 is refused.
      manager.IteratorFetchSize = 20;
      Assert.Equal(20, manager.GetIteratorFetchSize());
      Assert.Throws<BdeException>(() => manager.SetIteratorFetchSize(0));
      // Processing scope BDE is supported and NotApplicable is not.
      Assert.True(manager.SupportsProcessingScope(ProcessingScope.BDE));
      Assert.False(manager.SupportsProcessingScope(ProcessingScope.NotApplicable));

      // With default sorting off, List returns B before A in creation order, unlike the sorted
      // list in ListWithAndWithoutLimit.
      manager.SetDefaultSorting(false);
      foreach (string code in new[] { "B", "A" })
        manager.Create(Item("SettingsTest", code, code, 1, 1));
      Assert.Equal(new[] { "B", "A" }, Codes(manager.List()));

      Assert.False(manager.HasControl(3));
      // Specific control attributes are kept per index. Index 3 holds an int and index 4 a string,
      // and reading index 4 as an int fails.
      manager.SetIntControl(3, 42);
      Assert.True(manager.HasControl(3));
      Assert.Equal(42, manager.GetIntControl(3));
      manager.SetControl(4, "x");
      Assert.Throws<BdeException>(() => manager.GetIntControl(4));
      // Once unset, index 3 reports absent and its string read is null.
      manager.UnsetControl(3);
      Assert.False(manager.HasControl(3));
      Assert.Null(manager.GetControl(3));
    }

    [Fact]
    public void BoiExceptionsCarryTheirMessage()
    {
      // Each BOI exception passes its text to Exception.Message.
      Assert.Equal("a", new BoiException("a").Message);
      Assert.Equal("b", new BoiApplicationException("b").Message);
      Assert.Equal("c", new BoiSynchronizationException("c").Message);
      Assert.Equal("d", new BoiRuntimeException("d").Message);
    }
  }
}
