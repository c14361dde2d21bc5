/*
 * Drives the generated entity managers from the InstallationGroupObjectShape namespace through
 * reflection, so one theory can cover managers whose keys differ in type and count. Call finds a
 * public method by the runtime types of its arguments and rethrows the invoked method's own
 * exception, so Assert.Throws sees BdeResultException rather than TargetInvocationException. Seed
 * reaches the non-public create, so entities can be stored even through managers without a public
 * Create. EntityType and Keys derive an entity type and its constructor arguments from a manager
 * type and a test key. The remaining tests call specific managers directly to check nested
 * components and typed fields.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Runtime.ExceptionServices;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;
using InstallationGroupObjectShape;
using Xunit;

namespace Bde.Tests
{
  /// <summary>
  /// The entity parts' managers over the in-memory back end, called as a program calls them.
  /// </summary>
  public class EntityManagerTests
  {
    // Calls the public method of that name whose parameters take the arguments.
    private static object Call(object target, string method, params object[] args)
    {
      // Arguments must be non-null, because their runtime types choose the overload. Those types
      // must match the parameters exactly; with no match, m is null and Invoke throws
      // NullReferenceException.
      MethodInfo m = target.GetType().GetMethod(method, Array.ConvertAll(args, a => a.GetType()));
      // Capture(...).Throw() rethrows the inner exception with its original stack trace. The
      // trailing throw; is never reached, but it lets the catch block end without returning a
      // value.
      try { return m.Invoke(target, args); }
      catch (TargetInvocationException e) { ExceptionDispatchInfo.Capture(e.InnerException).Throw(); throw; }
    }

    // Puts an entity into the back end through the manager's own create, for managers that offer no Create.
    private static void Seed(BdeManager manager, BusinessDataEntity bde)
    {
      // Looks up the non-public create on BdeManager and invokes it on the concrete manager. An
      // exception from create arrives wrapped in TargetInvocationException, because this path does
      // not go through Call.
      typeof(BdeManager).GetMethod("create", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(manager, new object[] { bde });
    }

    private static List<string> Elements(object iterator)
    {
      List<string> elements = new List<string>();
      // Elements are compared by their ToString text, which the tests also use to compare shown
      // entities with stored ones.
      while ((bool)Call(iterator, "HasMoreElements"))
        elements.Add(Call(iterator, "NextElement").ToString());
      return elements;
    }

    private static Type EntityType(Type managerType)
    {
      // Type.EmptyTypes picks the parameterless List overload. The return type of its iterator's
      // NextElement is the entity type the manager handles.
      return managerType.GetMethod("List", Type.EmptyTypes).ReturnType.GetMethod("NextElement").ReturnType;
    }

    private static object[] Keys(object key)
    {
      // A composite key arrives as object[] and passes through as separate arguments; any other
      // key is wrapped. So "M1" becomes { "M1" }, while { "T1", "C1", 1L } stays three arguments.
      return key as object[] ?? new[] { key };
    }

    private static string LastCode(BdeManager manager)
    {
      // Returns the code of the first information message left by the last action.
      return manager.GetInformation().NextElement().GetMessageCode();
    }

    public static IEnumerable<object[]> Managers()
    {
      // These managers take a single string key, so each case gets "M1" and "M2".
      Type[] types = { typeof(Address_v3Manager), typeof(Calendar_v2Manager), typeof(Employee_v2Manager),
        typeof(InstallationCluster_V3Manager), typeof(InstallationGroup_V2Manager), typeof(Problem_V2Manager),
        typeof(ResponseTime_V2Manager), typeof(ServiceActivityTemplate_V2Manager), typeof(ServiceArea_V2Manager),
        typeof(ServiceCar_V2Manager), typeof(ServiceContract_V3Manager), typeof(ServiceKit_V2Manager),
        typeof(ServiceMeasurementType_V2Manager), typeof(ServiceMeasurementUnit_V2Manager),
        typeof(ServicePriorityTimeScale_V2Manager), typeof(ServiceTask_V2Manager), typeof(ServiceType_V2Manager),
        typeof(Solution_V2Manager) };
      foreach (Type type in types)
        yield return new object[] { type, "M1", "M2" };
      // The last two cases take other keys: a single DateTime, and a three-part key made of two
      // strings and a long.
      yield return new object[] { typeof(InitialServiceSetup_V2Manager), new DateTime(2020, 1, 1), new DateTime(2021, 6, 30) };
      yield return new object[] { typeof(MaintenancePlan_V3Manager), new object[] { "T1", "C1", 1L }, new object[] { "T1", "C1", 2L } };
    }

    [Theory]
    [MemberData(nameof(Managers))]
    public void EveryManagerShowsListsAndSubscribes(Type managerType, object key1, object key2)
    {
      // The manager is built with no arguments and each entity from its key values, both through
      // public constructors.
      BdeManager manager = (BdeManager)Activator.CreateInstance(managerType);
      Type entityType = EntityType(managerType);
      BusinessDataEntity first = (BusinessDataEntity)Activator.CreateInstance(entityType, Keys(key1));
      BusinessDataEntity second = (BusinessDataEntity)Activator.CreateInstance(entityType, Keys(key2));
      // Seeding goes through the non-public create, so managers without a public Create are
      // covered too.
      Seed(manager, first);
      Seed(manager, second);

      if (managerType.GetMethod("Show") != null) // ServicePriorityTimeScale_V2Manager has none
      {
        object shown = Call(manager, "Show", Keys(key2));
        Assert.IsType(entityType, shown);
        Assert.Equal(second.ToString(), shown.ToString());
      }
      List<string> all = Elements(Call(manager, "List"));
      Assert.Contains(first.ToString(), all);
      Assert.Contains(second.ToString(), all);
      // A list limit of 1 yields exactly one of the two seeded entities.
      Assert.Single(Elements(Call(manager, "List", 1)));

      IPublishControl control = BdeToolkit.GetDefaultToolkit().CreatePublishControl("consumer-" + managerType.Name);
      // Each subscription call records an information message whose code is the method name and
      // whose detail names the consumer. The consumer name includes the manager type, so each case
      // checks its own text.
      foreach (string call in new[] { "SubscribeEvent", "UnSubscribeEvent", "SubscribeList" })
      {
        Call(manager, call, control);
        IBdeMessage message = manager.GetInformation().NextElement();
        Assert.Equal(call, message.GetMessageCode());
        Assert.Contains("consumer-" + managerType.Name, message.GetMessageDetails().GetMessages().NextElement().GetMessageText());
      }
    }

    /// <summary>
    /// Each case names a setter that takes a string and the extra calls its manager offers.
    /// Calendar_v2Manager has none, so its loop body never runs.
    /// </summary>
    [Theory]
    [InlineData(typeof(Address_v3Manager), "SetName", new[] { "CreateRef", "DeleteRef" })]
    [InlineData(typeof(Calendar_v2Manager), "SetDescription", new string[0])]
    [InlineData(typeof(Employee_v2Manager), "SetFamilyName", new[] { "CreateRef", "DeleteRef", "PublishChanges", "PublishList", "UnpublishChanges" })]
    public void CreateChangeDeleteAndReferences(Type managerType, string setter, string[] specifics)
    {
      BdeManager manager = (BdeManager)Activator.CreateInstance(managerType);
      Type entityType = EntityType(managerType);
      // Entities are built from the key alone and then filled through the named setter.
      object bde = Activator.CreateInstance(entityType, "C1");
      Call(bde, setter, "first");
      Call(manager, "Create", bde);
      Assert.Equal(bde.ToString(), Call(manager, "Show", "C1").ToString());

      object change = Activator.CreateInstance(entityType, "C1");
      Call(change, setter, "second");
      Call(manager, "Change", change);
      Assert.Equal(change.ToString(), Call(manager, "Show", "C1").ToString());

      foreach (string specific in specifics)
      {
        // Each extra call, such as CreateRef, records an information message with its own name as
        // the code.
        Call(manager, specific, change);
        Assert.Equal(specific, LastCode(manager));
      }

      // Delete accepts an entity here and a key string below; either way, Show then fails, with
      // NotFound in the key-string case.
      Call(manager, "Delete", change);
      Assert.Throws<BdeResultException>(() => Call(manager, "Show", "C1"));
      Call(manager, "Create", Activator.CreateInstance(entityType, "C2"));
      Call(manager, "Delete", "C2");
      Assert.Equal("NotFound", Assert.Throws<BdeResultException>(() => Call(manager, "Show", "C2")).GetBdeMessage().GetMessageCode());
    }

    [Fact]
    public void ComponentsAreCreatedChangedAndDeletedThroughTheirParent()
    {
      Calendar_v2Manager calendars = new Calendar_v2Manager();
      Calendar_v2 calendar = new Calendar_v2("P1");
      // Working times are keyed by their from-time, and the to-time is filled in after the
      // component is registered.
      calendar.CreateWorkingTime("08:00").SetTimePeriodTo("12:00");
      calendars.Create(calendar);
      // A fresh entity with only the key carries the component actions to Change. The stored
      // components it does not mention stay as they are, as the afternoon entry shows after the
      // later delete.
      Calendar_v2 change = new Calendar_v2("P1");
      change.ChangeWorkingTime("08:00").SetTimePeriodTo("12:30");
      change.CreateWorkingTime("13:00").SetTimePeriodTo("17:00");
      calendars.Change(change);
      WorkingTimeIterator times = calendars.Show("P1").ListWorkingTime();
      WorkingTime morning = times.NextElement();
      Assert.Equal("08:00-12:30", morning.GetTimePeriodFrom() + "-" + morning.GetTimePeriodTo());
      WorkingTime afternoon = times.NextElement();
      Assert.Equal("13:00-17:00", afternoon.GetTimePeriodFrom() + "-" + afternoon.GetTimePeriodTo());
      change = new Calendar_v2("P1");
      // The morning entry is deleted by instance, taken from an earlier Show, on a new change
      // entity.
      change.DeleteWorkingTime(morning);
      calendars.Change(change);
      times = calendars.Show("P1").ListWorkingTime();
      Assert.Equal("13:00", times.NextElement().GetTimePeriodFrom());
      Assert.False(times.HasMoreElements());

      Employee_v2Manager employees = new Employee_v2Manager();
      Employee_v2 employee = new Employee_v2("P1");
      // Skills nest a second level of components keyed by serialized item group, and one Change
      // reaches both levels.
      Skill skill = employee.CreateSkill("S1");
      skill.SetSkillDescription("welding");
      skill.CreateSkillBySerializedItem("G1").SetSkillFactor(1.5);
      employees.Create(employee);
      Employee_v2 changeEmployee = new Employee_v2("P1");
      skill = changeEmployee.ChangeSkill("S1");
      skill.ChangeSkillBySerializedItem("G1").SetSkillFactor(2.25);
      skill.CreateSkillBySerializedItem("G2").SetSkillFactor(0.5);
      changeEmployee.CreateSkill("S2");
      employees.Change(changeEmployee);
      SkillIterator skills = employees.Show("P1").ListSkill();
      skill = skills.NextElement();
      Assert.Equal("welding", skill.GetSkillDescription());
      SkillBySerializedItemIterator items = skill.ListSkillBySerializedItem();
      Assert.Equal(2.25, items.NextElement().GetSkillFactor());
      Assert.Equal(0.5, items.NextElement().GetSkillFactor());
      Assert.Equal("S2", skills.NextElement().GetSkill());

      changeEmployee = new Employee_v2("P1");
      // Deletions work at both levels: G1 inside S1, and the whole skill S2. S1 is left holding
      // only G2.
      changeEmployee.ChangeSkill("S1").DeleteSkillBySerializedItem("G1");
      changeEmployee.DeleteSkill("S2");
      employees.Change(changeEmployee);
      skills = employees.Show("P1").ListSkill();
      items = skills.NextElement().ListSkillBySerializedItem();
      Assert.Equal("G2", items.NextElement().GetSerializedItemGroup());
      Assert.False(items.HasMoreElements());
      Assert.False(skills.HasMoreElements());
    }

    [Fact]
    public void ComponentsAreReadAfterShow()
    {
      InstallationCluster_V3 cluster = new InstallationCluster_V3("R1");
      cluster.CreateInstallationClusterLine(7);
      // Seeding and showing use different manager instances, so stored entities are not tied to
      // the manager that stored them.
      Seed(new InstallationCluster_V3Manager(), cluster);
      Assert.Equal(7, new InstallationCluster_V3Manager().Show("R1").ListInstallationClusterLine().NextElement().GetLineNumber());

      InstallationGroup_V2 group = new InstallationGroup_V2("R1");
      group.CreateProblemByInstallationGroup("PR1");
      group.CreateSolutionByInstallationGroup("SO1");
      Seed(new InstallationGroup_V2Manager(), group);
      group = new InstallationGroup_V2Manager().Show("R1");
      Assert.Equal("PR1", group.ListProblemByInstallationGroup().NextElement().GetProblemCode());
      Assert.Equal("SO1", group.ListSolutionByInstallationGroup().NextElement().GetSolutionCode());

      ServiceActivityTemplate_V2 template = new ServiceActivityTemplate_V2("R1");
      template.CreateResourceLine(3);
      Seed(new ServiceActivityTemplate_V2Manager(), template);
      Assert.Equal(3, new ServiceActivityTemplate_V2Manager().Show("R1").ListResourceLine().NextElement().GetResourceLineNumber());

      ServiceContract_V3 contract = new ServiceContract_V3("R1");
      // Components nest three levels deep here: contract version, configuration line, and the
      // line's coverage-term views and term totals.
      ConfigurationLine line = contract.CreateContractVersion(1).CreateConfigurationLine(10);
      line.CreateCoverageTermView("CT", "TT");
      line.CreateTermTotal("TT");
      Seed(new ServiceContract_V3Manager(), contract);
      ContractVersion version = new ServiceContract_V3Manager().Show("R1").ListContractVersion().NextElement();
      Assert.Equal(1, version.GetContractVersionNumber());
      line = version.ListConfigurationLine().NextElement();
      Assert.Equal(10, line.GetConfLineNumber());
      CoverageTermView view = line.ListCoverageTermView().NextElement();
      // The coverage-term view is keyed by two values, read back as the coverage type code and the
      // term type.
      Assert.Equal("CT/TT", view.GetCoverageTermCoverageTypeCode() + "/" + view.GetCoverageTermTermType());
      Assert.Equal("TT", line.ListTermTotal().NextElement().GetTermType());
    }

    [Fact]
    public void TypedFieldsReadBackWhatWasWritten()
    {
      InstallationCluster_V3 cluster = new InstallationCluster_V3("T1");
      // One field holds a date only and the next a date with a time of day; both must come back
      // unchanged.
      cluster.SetInstallationClusterContractEffPeriodFrom(new DateTime(2024, 2, 29));
      cluster.SetInstallationClusterEffectivePeriodFrom(new DateTime(2024, 3, 1, 13, 45, 30));
      // Priority is read back as a byte.
      cluster.SetPriority(42);
      cluster.SetTravelDistanceInBaseUOMValue(12345.67);
      // The line number is beyond int's range, so the component key must keep its full long value.
      InstallationClusterLine line = cluster.CreateInstallationClusterLine(9000000001L);
      line.SetNumberOfItems(-7);
      Seed(new InstallationCluster_V3Manager(), cluster);

      cluster = new InstallationCluster_V3Manager().Show("T1");
      Assert.Equal(new DateTime(2024, 2, 29), cluster.GetInstallationClusterContractEffPeriodFrom());
      Assert.Equal(new DateTime(2024, 3, 1, 13, 45, 30), cluster.GetInstallationClusterEffectivePeriodFrom());
      Assert.Equal((byte)42, cluster.GetPriority());
      Assert.Equal(12345.67, cluster.GetTravelDistanceInBaseUOMValue());
      line = cluster.ListInstallationClusterLine().NextElement();
      Assert.Equal(9000000001L, line.GetLineNumber());
      Assert.Equal(-7, line.GetNumberOfItems());
    }
  }
}
