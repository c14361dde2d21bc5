// Stand-in for the native BDE runtime behind com.solralio.bdeimpl.CPP_BdeProxy (one business data
// entity: its values, components and complex values), the bridge exceptions and CPP_Logger. The
// back-end server cannot be had; this keeps everything in memory, and checks only the length and
// enumeration facets.
using System;
using System.Collections.Generic;
using System.Text;

namespace com.solralio.bdeimpl
{
public partial class CPP_BdeProxy
{
  private string m_name;
  private SortedDictionary<string, string> m_values = new SortedDictionary<string, string>(StringComparer.Ordinal);
  // The facets ("maxLength:15", "enumeration:yes", ...) of the values written with their type.
  private Dictionary<string, System.Array> m_facets = new Dictionary<string, System.Array>(StringComparer.Ordinal);
  private SortedDictionary<string, CPP_BdeProxy> m_complexValues = new SortedDictionary<string, CPP_BdeProxy>(StringComparer.Ordinal);
  // Components by their BDE name, which is also their path in the parent's meta data.
  private SortedDictionary<string, List<CPP_BdeProxy>> m_components = new SortedDictionary<string, List<CPP_BdeProxy>>(StringComparer.Ordinal);
  // Component actions registered on this entity, carried out when it is created or changed.
  private List<KeyValuePair<string, CPP_BdeProxy>> m_pending = new List<KeyValuePair<string, CPP_BdeProxy>>();

  public CPP_BdeProxy(string bdeName)
  {
    m_name = bdeName;
  }

  internal string Name { get { return m_name; } }
  internal IDictionary<string, string> Values { get { return m_values; } }
  internal List<KeyValuePair<string, CPP_BdeProxy>> Pending { get { return m_pending; } }

  internal List<CPP_BdeProxy> Components(string path)
  {
    List<CPP_BdeProxy> list;
    if (!m_components.TryGetValue(path, out list))
    {
      list = new List<CPP_BdeProxy>();
      m_components[path] = list;
    }
    return list;
  }

  /// <summary>
  /// Deep copy of values, complex values and components; registered actions are not copied.
  /// </summary>
  internal CPP_BdeProxy Copy()
  {
    CPP_BdeProxy copy = new CPP_BdeProxy(m_name);
    copy.Merge(this);
    foreach (KeyValuePair<string, List<CPP_BdeProxy>> comps in m_components)
      foreach (CPP_BdeProxy comp in comps.Value)
        copy.Components(comps.Key).Add(comp.Copy());
    return copy;
  }

  /// <summary>
  /// Takes over the values and complex values the other entity holds.
  /// </summary>
  internal void Merge(CPP_BdeProxy other)
  {
    foreach (KeyValuePair<string, string> value in other.m_values)
      m_values[value.Key] = value.Value;
    foreach (KeyValuePair<string, CPP_BdeProxy> value in other.m_complexValues)
      m_complexValues[value.Key] = value.Value.Copy();
  }

  private static string checkPath(string path)
  {
    if (path == null)
      throw new CPP_BdeException("No attribute name given");
    return path;
  }

  public string _toString()
  {
    StringBuilder sb = new StringBuilder(m_name).Append('{');
    string sep = "";
    foreach (KeyValuePair<string, string> value in m_values)
    {
      sb.Append(sep).Append(value.Key).Append('=').Append(value.Value);
      sep = ", ";
    }
    foreach (KeyValuePair<string, CPP_BdeProxy> value in m_complexValues)
    {
      sb.Append(sep).Append(value.Key).Append('=').Append(value.Value._toString());
      sep = ", ";
    }
    foreach (KeyValuePair<string, List<CPP_BdeProxy>> comps in m_components)
      foreach (CPP_BdeProxy comp in comps.Value)
      {
        sb.Append(sep).Append(comp._toString());
        sep = ", ";
      }
    return sb.Append('}').ToString();
  }

  /// <summary>
  /// The value's text, or null when the attribute has none.
  /// </summary>
  public string getValue(string path)
  {
    string value;
    m_values.TryGetValue(checkPath(path), out value);
    return value;
  }

  public void setValue(string path, string type, System.Array facets, string value)
  {
    setValue(path, value);
    m_facets[path] = facets;
  }

  /// <summary>
  /// An untyped write: the value carries no facets.
  /// </summary>
  public void setValue(string path, string value)
  {
    if (value == null)
      m_values.Remove(checkPath(path));
    else
      m_values[checkPath(path)] = value;
    m_facets.Remove(path);
  }

  /// <summary>
  /// The first value that breaks a length or enumeration facet of its typed write, or null; the
  /// back end checks them when an action sends the entity.
  /// </summary>
  internal string facetError()
  {
    foreach (KeyValuePair<string, System.Array> typed in m_facets)
    {
      string value;
      if (!m_values.TryGetValue(typed.Key, out value))
        continue;
      List<string> enumeration = new List<string>();
      foreach (string facet in typed.Value)
      {
        int limit;
        int.TryParse(facet.Substring(facet.IndexOf(':') + 1), out limit);
        if (facet.StartsWith("enumeration:", StringComparison.Ordinal))
          enumeration.Add(facet.Substring("enumeration:".Length));
        else if (facet.StartsWith("maxLength:", StringComparison.Ordinal) && value.Length > limit
                 || facet.StartsWith("minLength:", StringComparison.Ordinal) && value.Length < limit)
          return typed.Key + " " + value + " breaks " + facet;
      }
      if (enumeration.Count > 0 && !enumeration.Contains(value))
        return typed.Key + " " + value + " is none of " + string.Join(", ", enumeration);
    }
    return null;
  }

  public bool hasValue(string path)
  {
    return m_values.ContainsKey(checkPath(path));
  }

  public void unSetValue(string path)
  {
    m_values.Remove(checkPath(path));
  }

  public CPP_BdeProxyIterator listComponents(string path)
  {
    return new CPP_BdeProxyIterator(null, Components(checkPath(path)), 0);
  }

  public bool hasComponent(string path)
  {
    return Components(checkPath(path)).Count > 0;
  }

  public CPP_BdeProxy getComponent(string path)
  {
    List<CPP_BdeProxy> list = Components(checkPath(path));
    if (list.Count == 0)
      throw new CPP_BdeException(m_name + " has no component " + path);
    return list[0].Copy();
  }

  public void createComponent(CPP_BdeProxy component)
  {
    m_pending.Add(new KeyValuePair<string, CPP_BdeProxy>("create", component));
  }

  public void changeComponent(CPP_BdeProxy component)
  {
    m_pending.Add(new KeyValuePair<string, CPP_BdeProxy>("change", component));
  }

  public void deleteComponent(CPP_BdeProxy component)
  {
    m_pending.Add(new KeyValuePair<string, CPP_BdeProxy>("delete", component));
  }

  public void deleteExistingComponent(CPP_BdeProxy component)
  {
    m_pending.Add(new KeyValuePair<string, CPP_BdeProxy>("delete", component));
  }

  public CPP_BdeProxy getComplexValue(string path)
  {
    CPP_BdeProxy value;
    if (!m_complexValues.TryGetValue(checkPath(path), out value))
      throw new CPP_BdeException(m_name + " has no value " + path);
    return value.Copy();
  }

  public void setComplexValue(string path, CPP_BdeProxy value)
  {
    m_complexValues[checkPath(path)] = value.Copy();
  }
} // class CPP_BdeProxy

public partial class CPP_BdeException
{
  public CPP_BdeException(string message) : base(message)
  {}
} // class CPP_BdeException

public partial class CPP_BdeCommunicationException
{
  internal CPP_BdeCommunicationException(string message) : base(message)
  {}
} // class CPP_BdeCommunicationException

public partial class CPP_BdeResultException
{
  private CPP_BdeProxy m_message;

  /// <summary>
  /// A result exception whose back-end message has the given code, type and text.
  /// </summary>
  internal CPP_BdeResultException(string source, string code, string type, string text) : base(text)
  {
    m_message = CPP_BdeProxyManager.message(source, code, type, text, null);
  }

  public CPP_BdeProxy getBdeMessage()
  {
    return m_message.Copy();
  }
} // class CPP_BdeResultException

public partial class CPP_Logger
{
  /// <summary>
  /// The log file: GalraVio.Adapter.Bde.log in the temporary folder.
  /// </summary>
  private static readonly string LogFile = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "GalraVio.Adapter.Bde.log");

  public static void message(string text)
  {
    write("INFO", text);
  }

  public static void errorMessage(string text)
  {
    write("ERROR", text);
  }

  private static void write(string level, string text)
  {
    lock (LogFile)
    {
      System.IO.File.AppendAllText(LogFile, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + " " + level + " " + text + Environment.NewLine);
    }
  }
} // class CPP_Logger
}
