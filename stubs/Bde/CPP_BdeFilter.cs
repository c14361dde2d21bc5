// Stand-in for the native BDE runtime behind com.solralio.bdeimpl.CPP_BdeFilter (filter expressions:
// comparison, attribute comparison, like, and, or) and CPP_BdeSelection. The back end cannot be had;
// these evaluate the filter and the selection in memory on the stored entities.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Text.RegularExpressions;

namespace com.solralio.bdeimpl
{
public partial class CPP_BdeFilter
{
  /// <summary>
  /// The value that stands for null in a comparison.
  /// </summary>
  private const string NULL_VALUE = "_#_N_U_L_L_#_";
  private static readonly string[] s_operators = { "equal", "notEqual", "less", "lessOrEqual", "greater", "greaterOrEqual", "like" };

  private CPP_Expression m_expression;

  internal static CPP_BdeFilter create()
  {
    return new CPP_BdeFilter();
  }

  internal bool matches(CPP_BdeProxy bde)
  {
    return m_expression == null || m_expression.matches(bde);
  }

  public CPP_LogicalExpression createLogicalExpression(string oper, CPP_Expression e1, CPP_Expression e2)
  {
    if (oper != "and" && oper != "or")
      throw new CPP_BdeException("Unknown logical operator " + oper);
    if (e1 == null || e2 == null)
      throw new CPP_BdeException("A logical expression needs two expressions");
    return new CPP_LogicalExpression(oper, e1, e2);
  }

  public CPP_ComparisonExpression createComparisonExpression(string oper, string attribute, string value)
  {
    return new CPP_ComparisonExpression(checkOperator(oper), attribute, value);
  }

  public CPP_AttributeComparisonExpression createAttributeComparisonExpression(string oper, string attribute1, string attribute2)
  {
    return new CPP_AttributeComparisonExpression(checkOperator(oper), attribute1, attribute2);
  }

  public void setExpression(CPP_Expression expression)
  {
    m_expression = expression;
  }

  private static string checkOperator(string oper)
  {
    if (Array.IndexOf(s_operators, oper) < 0)
      throw new CPP_BdeException("Unknown comparison operator " + oper);
    return oper;
  }

  /// <summary>
  /// The values an attribute "Bde.attr" or "Bde.Component.attr" has in the entity (null where one
  /// is missing).
  /// </summary>
  private static List<string> valuesOf(CPP_BdeProxy bde, string attribute)
  {
    if (attribute == null)
      throw new CPP_BdeException("No attribute name given");
    string[] parts = attribute.Split('.');
    List<CPP_BdeProxy> level = new List<CPP_BdeProxy> { bde };
    for (int i = 1; i < parts.Length - 1; i++)
    {
      List<CPP_BdeProxy> next = new List<CPP_BdeProxy>();
      foreach (CPP_BdeProxy parent in level)
        next.AddRange(parent.Components(parts[i]));
      level = next;
    }
    return level.ConvertAll(p => p.getValue(parts[parts.Length - 1]));
  }

  private static bool compare(string oper, string left, string right)
  {
    if (oper == "like")
    {
      // % or * for any text, _ or ? for one character.
      return left != null && right != null && Regex.IsMatch(left,
        "^" + Regex.Replace(Regex.Escape(right), @"%|\\\*|_|\\\?", m => m.Value == "%" || m.Value == "\\*" ? ".*" : ".") + "$",
        RegexOptions.Singleline);
    }
    if (right == NULL_VALUE)
      right = null;
    if (left == null || right == null)
      return oper == "equal" ? left == right : oper == "notEqual" && left != right;
    decimal l, r;
    int c = decimal.TryParse(left, NumberStyles.Float, CultureInfo.InvariantCulture, out l)
         && decimal.TryParse(right, NumberStyles.Float, CultureInfo.InvariantCulture, out r)
      ? l.CompareTo(r) : string.CompareOrdinal(left, right);
    switch (oper)
    {
      case "equal": return c == 0;
      case "notEqual": return c != 0;
      case "less": return c < 0;
      case "lessOrEqual": return c <= 0;
      case "greater": return c > 0;
      default: return c >= 0;
    }
  }

  public abstract partial class CPP_Expression
  {
    internal abstract bool matches(CPP_BdeProxy bde);
  } // class CPP_Expression

  public partial class CPP_ComparisonExpression
  {
    private string m_operator, m_attribute, m_value;

    internal CPP_ComparisonExpression(string oper, string attribute, string value)
    {
      m_operator = oper;
      m_attribute = attribute;
      m_value = value;
    }

    internal override bool matches(CPP_BdeProxy bde)
    {
      return valuesOf(bde, m_attribute).Exists(v => compare(m_operator, v, m_value));
    }
  } // class CPP_ComparisonExpression

  public partial class CPP_AttributeComparisonExpression
  {
    private string m_operator, m_attribute1, m_attribute2;

    internal CPP_AttributeComparisonExpression(string oper, string attribute1, string attribute2)
    {
      m_operator = oper;
      m_attribute1 = attribute1;
      m_attribute2 = attribute2;
    }

    internal override bool matches(CPP_BdeProxy bde)
    {
      List<string> right = valuesOf(bde, m_attribute2);
      return valuesOf(bde, m_attribute1).Exists(v => right.Exists(w => compare(m_operator, v, w)));
    }
  } // class CPP_AttributeComparisonExpression

  public partial class CPP_LogicalExpression
  {
    private string m_operator;
    private CPP_Expression m_expression1, m_expression2;

    internal CPP_LogicalExpression(string oper, CPP_Expression expression1, CPP_Expression expression2)
    {
      m_operator = oper;
      m_expression1 = expression1;
      m_expression2 = expression2;
    }

    internal override bool matches(CPP_BdeProxy bde)
    {
      return m_operator == "and" ? m_expression1.matches(bde) && m_expression2.matches(bde)
                                 : m_expression1.matches(bde) || m_expression2.matches(bde);
    }
  } // class CPP_LogicalExpression
} // class CPP_BdeFilter

public partial class CPP_BdeSelection
{
  private List<string> m_attributes = new List<string>();

  internal static CPP_BdeSelection create()
  {
    return new CPP_BdeSelection();
  }

  public void addSelection(string attribute)
  {
    m_attributes.Add(attribute);
  }

  /// <summary>
  /// A copy of the entity with its keys and the selected attributes ("Bde.attr", or "Bde.*" for all).
  /// </summary>
  internal CPP_BdeProxy select(CPP_BdeProxy bde, List<string[]> keys)
  {
    CPP_BdeProxy copy = bde.Copy();
    if (m_attributes.Count == 0 || m_attributes.Contains(bde.Name + ".*"))
      return copy;
    foreach (string name in new List<string>(copy.Values.Keys))
      if (!m_attributes.Contains(bde.Name + "." + name) && !keys.Exists(k => k[0] == bde.Name && k[1] == name))
        copy.unSetValue(name);
    return copy;
  }
} // class CPP_BdeSelection
}
