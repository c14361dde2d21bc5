// Stand-in for the native BDE runtime behind com.solralio.bdeimpl.CPP_BdeProxyManager and
// CPP_BdeProxyIterator: the back-end server that holds the business data entities. It cannot be had;
// this keeps the entities in memory per BDE name under their primary keys, with no persistence and
// no network.
using System;
using System.Collections.Generic;

namespace com.solralio.bdeimpl
{
public partial class CPP_BdeProxyManager
{
  /// <summary>
  /// The back end's entities by BDE name, shared by all managers.
  /// </summary>
  private static readonly Dictionary<string, List<CPP_BdeProxy>> s_store = new Dictionary<string, List<CPP_BdeProxy>>();

  private string m_bdeName;
  // Primary key attributes as (owning BDE name, attribute name), from "E.k;E.Comp.k2;".
  private List<string[]> m_keys = new List<string[]>();
  private bool m_closed;
  private string m_backend;
  private int m_timeOut = 60000;
  private bool m_defaultSorting = true;
  private int m_fetchSize = 50;
  private int m_processingScope;
  private bool m_automaticReferences = true;
  private CPP_BdeFilter m_filter;
  private CPP_BdeSelection m_selection;
  private CPP_UserSession m_userSession;
  private Dictionary<int, string> m_controlAttributes = new Dictionary<int, string>();
  private List<CPP_BdeProxy> m_information = new List<CPP_BdeProxy>();

  public CPP_BdeProxyManager(string primaryKeys, string bdeName)
  {
    m_bdeName = bdeName;
    foreach (string key in (primaryKeys ?? "").Split(new char[] { ';' }, StringSplitOptions.RemoveEmptyEntries))
    {
      string[] parts = key.Split('.');
      m_keys.Add(new string[] { parts.Length > 1 ? parts[parts.Length - 2] : bdeName, parts[parts.Length - 1] });
    }
  }

  private void check()
  {
    if (m_closed)
      throw new CPP_BdeCommunicationException("The connection of the " + m_bdeName + " manager is closed");
  }

  internal bool Closed { get { return m_closed; } }

  public void initialize(string backendComponentName) { check(); m_backend = backendComponentName; }
  public int getTimeOut() { check(); return m_timeOut; }
  public void setTimeOut(int milliseconds) { check(); m_timeOut = milliseconds; }
  public void setDefaultSorting(bool defaultSorting) { check(); m_defaultSorting = defaultSorting; }
  public int getIteratorFetchSize() { check(); return m_fetchSize; }

  public void setIteratorFetchSize(int size)
  {
    check();
    if (size <= 0)
      throw new CPP_BdeException("The iterator fetch size must be positive, not " + size);
    m_fetchSize = size;
  }

  public void ping() { check(); }
  public void close() { check(); m_closed = true; }
  public void setFilter(CPP_BdeFilter filter) { check(); m_filter = filter; }
  public void setSelection(CPP_BdeSelection selection) { check(); m_selection = selection; }
  public void setProcessingScope(int scope) { check(); m_processingScope = scope; }
  public bool hasInformation() { check(); return m_information.Count > 0; }
  public void clearInformation() { check(); m_information.Clear(); }
  public CPP_BdeProxyIterator getInformation() { check(); return new CPP_BdeProxyIterator(this, m_information, 0); }
  // Request, BDE and component scope; NotApplicable (3) is none.
  public bool supportsProcessingScope(int scope) { check(); return scope >= 0 && scope <= 2; }
  // The in-memory back end keeps no references between entities.
  public bool supportsReferentialIntegrity() { check(); return false; }
  public void automaticReferences(bool automatic) { check(); m_automaticReferences = automatic; }
  public void addToUserSession(CPP_UserSession us) { check(); m_userSession = us; }
  // With no references kept, these check the manager and the entity's type.
  public void createReference(CPP_BdeProxy bde) { lock (s_store) find(bde, false); }
  public void deleteReference(CPP_BdeProxy bde) { lock (s_store) find(bde, false); }

  public string getSpecificControlAttribute(int index)
  {
    check();
    string value;
    m_controlAttributes.TryGetValue(index, out value);
    return value;
  }

  public void setSpecificControlAttribute(int index, string value) { check(); m_controlAttributes[index] = value; }
  public bool hasSpecificControlAttribute(int index) { check(); return m_controlAttributes.ContainsKey(index); }
  public void unSetSpecificControlAttribute(int index) { check(); m_controlAttributes.Remove(index); }

  // -------------------- actions --------------------

  public CPP_BdeProxy executeShow(CPP_BdeProxy bde)
  {
    lock (s_store)
    {
      CPP_BdeProxy stored = entities()[find(bde, true)];
      inform("Shown", bde, " shown", null);
      return stored.Copy();
    }
  }

  public void executeCreate(CPP_BdeProxy bde)
  {
    lock (s_store)
    {
      if (find(bde, false) >= 0)
        throw error(bde, "AlreadyExists", " already exists");
      checkFacets(bde);
      CPP_BdeProxy created = bde.Copy();
      apply(created, bde);
      entities().Add(created);
      inform("Created", bde, " created", null);
    }
  }

  public void executeChange(CPP_BdeProxy bde)
  {
    lock (s_store)
    {
      int i = find(bde, true);
      checkFacets(bde);
      CPP_BdeProxy changed = entities()[i].Copy();
      changed.Merge(bde);
      apply(changed, bde);
      entities()[i] = changed;
      inform("Changed", bde, " changed", null);
    }
  }

  public void executeDelete(CPP_BdeProxy bde)
  {
    lock (s_store)
    {
      entities().RemoveAt(find(bde, true));
      inform("Deleted", bde, " deleted", null);
    }
  }

  /// <summary>
  /// Records the call: its information message names the method and holds the entity with its values.
  /// </summary>
  public void executeSpecific(CPP_BdeProxy bde, string methodName)
  {
    check();
    inform(methodName, bde, " " + methodName + " on " + m_bdeName, bde._toString());
  }

  // -------------------- helpers --------------------

  private List<CPP_BdeProxy> entities()
  {
    List<CPP_BdeProxy> list;
    if (!s_store.TryGetValue(m_bdeName, out list))
    {
      list = new List<CPP_BdeProxy>();
      s_store[m_bdeName] = list;
    }
    return list;
  }

  /// <summary>
  /// The position of the stored entity with the key of bde, or -1; with mustExist a missing one is
  /// a result exception.
  /// </summary>
  private int find(CPP_BdeProxy bde, bool mustExist)
  {
    check();
    if (bde.Name != m_bdeName)
      throw error(bde, "WrongType", " is no " + m_bdeName);
    int i = find(entities(), bde);
    if (i < 0 && mustExist)
      throw error(bde, "NotFound", " does not exist");
    return i;
  }

  private int find(List<CPP_BdeProxy> list, CPP_BdeProxy bde)
  {
    string key = keyOf(bde);
    for (int i = 0; i < list.Count; i++)
      if (keyOf(list[i]) == key)
        return i;
    return -1;
  }

  private string keyOf(CPP_BdeProxy bde)
  {
    string key = "";
    foreach (string[] k in m_keys)
      if (k[0] == bde.Name)
        key += k[1] + "=" + bde.getValue(k[1]) + ";";
    return key;
  }

  /// <summary>
  /// Carries out the component actions registered on given (and on its components) on stored,
  /// with the components' values as they are now.
  /// </summary>
  private void apply(CPP_BdeProxy stored, CPP_BdeProxy given)
  {
    foreach (KeyValuePair<string, CPP_BdeProxy> action in given.Pending)
    {
      CPP_BdeProxy component = action.Value;
      List<CPP_BdeProxy> list = stored.Components(component.Name);
      int i = find(list, component);
      if (action.Key != "delete")
        checkFacets(component);
      if (action.Key == "create")
      {
        if (i >= 0)
          throw error(component, "AlreadyExists", " already exists in " + stored.Name);
        CPP_BdeProxy created = component.Copy();
        apply(created, component);
        list.Add(created);
      }
      else if (i < 0)
        throw error(component, "NotFound", " does not exist in " + stored.Name);
      else if (action.Key == "change")
      {
        list[i].Merge(component);
        apply(list[i], component);
      }
      else
        list.RemoveAt(i);
    }
    given.Pending.Clear();
  }

  /// <summary>
  /// A value the entity sends that breaks a facet of its typed write is a result exception.
  /// </summary>
  private void checkFacets(CPP_BdeProxy bde)
  {
    string fault = bde.facetError();
    if (fault != null)
      throw error(bde, "InvalidValue", ": " + fault);
  }

  private CPP_BdeResultException error(CPP_BdeProxy bde, string code, string text)
  {
    return new CPP_BdeResultException(m_bdeName, code, "error", bde.Name + " " + keyOf(bde) + text);
  }

  /// <summary>
  /// Replaces the information with one message about the last action; its detail is the key or
  /// the given text.
  /// </summary>
  private void inform(string code, CPP_BdeProxy bde, string text, string detail)
  {
    m_information.Clear();
    m_information.Add(message(m_bdeName, code, "information", bde.Name + text, detail ?? keyOf(bde)));
  }

  internal static CPP_BdeProxy message(string source, string code, string type, string text, string detail)
  {
    CPP_BdeProxy msg = new CPP_BdeProxy("BdeMessage");
    msg.setValue("messageSource", source);
    msg.setValue("messageCode", code);
    msg.setValue("messageType", type);
    msg.setValue("messageText", text);
    if (!string.IsNullOrEmpty(detail))
    {
      CPP_BdeProxy details = new CPP_BdeProxy("BdeMessageDetails");
      details.Components("BdeMessage").Add(message(source, code, type, detail, null));
      msg.Components("BdeMessageDetails").Add(details);
    }
    return msg;
  }

  /// <summary>
  /// Copies of the stored entities that pass the filter, sorted by key when default sorting is on,
  /// with only the keys and selected attributes when a selection is set.
  /// </summary>
  internal List<CPP_BdeProxy> list(string bdeName)
  {
    check();
    List<CPP_BdeProxy> result = new List<CPP_BdeProxy>();
    lock (s_store)
    {
      List<CPP_BdeProxy> stored;
      if (s_store.TryGetValue(bdeName, out stored))
        foreach (CPP_BdeProxy bde in stored)
          if (m_filter == null || m_filter.matches(bde))
            result.Add(m_selection == null ? bde.Copy() : m_selection.select(bde, m_keys));
    }
    if (m_defaultSorting)
      result.Sort((a, b) => string.CompareOrdinal(keyOf(a), keyOf(b)));
    return result;
  }
} // class CPP_BdeProxyManager

public partial class CPP_BdeProxyIterator
{
  private CPP_BdeProxyManager m_manager;
  private List<CPP_BdeProxy> m_items;
  private int m_position;

  /// <summary>
  /// Lists the manager's entities as its filter and selection stand now; a max of 0 or less is no
  /// limit.
  /// </summary>
  public CPP_BdeProxyIterator(CPP_BdeProxyManager manager, int maxNrOfObjects, string bdeName)
    : this(manager, manager.list(bdeName), maxNrOfObjects)
  {}

  internal CPP_BdeProxyIterator(CPP_BdeProxyManager manager, List<CPP_BdeProxy> items, int maxNrOfObjects)
  {
    m_manager = manager;
    m_items = new List<CPP_BdeProxy>(items);
    if (maxNrOfObjects > 0 && m_items.Count > maxNrOfObjects)
      m_items.RemoveRange(maxNrOfObjects, m_items.Count - maxNrOfObjects);
  }

  private void check()
  {
    if (m_manager != null && m_manager.Closed)
      throw new CPP_BdeCommunicationException("The connection of the iterator's manager is closed");
  }

  public bool hasMoreElements()
  {
    check();
    return m_position < m_items.Count;
  }

  public CPP_BdeProxy nextProxyElement()
  {
    check();
    if (m_position >= m_items.Count)
      throw new CPP_BdeException("The iterator has no more elements");
    return m_items[m_position++].Copy();
  }
} // class CPP_BdeProxyIterator
}
