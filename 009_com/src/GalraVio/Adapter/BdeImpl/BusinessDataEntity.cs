/*
 * Base for entity wrappers that keep every field as a string on a native proxy held in m_impl. A
 * subclass maps each meta index to an item name, a type and optional facets through getMetaData.
 * Typed getters read the string by that name and parse it, and typed setters format the value and
 * write it through setStringValue. Proxy and parse failures caught in try blocks go through
 * BdeException.reThrow, so callers see BdeException types. Component and complex-value methods
 * pass proxies between wrappers with getImpl and setImpl, replacing the proxy a wrapper made in
 * its constructor.
 */
using System;
using System.Collections;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;
using com.solralio.bdeimpl;

namespace GalraVio.Adapter.BdeImpl
{
  public abstract class BusinessDataEntity
  {
    /// <summary>
    /// Supplies the wrapper that listComponents fills with the native list for that index.
    /// </summary>
    protected abstract BdeIterator _createComponentIterator(int index);
    /// <summary>
    /// Must return null past the last filled column of a row, since the facet loop in
    /// setStringValue stops only on null.
    /// </summary>
    protected abstract System.String getMetaData(int ItemIndex, int ProperyIndex);

    /// <summary>
    /// Column positions in a metadata row: name, then type, then facets from column 2 onward.
    /// </summary>
    public static int ITEM_NAME = 0;
    public static int ITEM_TYPE = 1;
    public static int ITEM_FACET_START = 2;

    /// <summary>
    /// Replaced by setImpl when this wrapper is filled from another entity's component or from a
    /// result exception.
    /// </summary>
    public com.solralio.bdeimpl.CPP_BdeProxy m_impl;

    public BusinessDataEntity(System.String BdeName)
    {
      try
      {
        // reThrow always throws, so a failed proxy creation aborts construction with a
        // BdeException.
        m_impl = new CPP_BdeProxy(BdeName);
      }
      catch (System.Exception exc)
      {
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
    } // ctor

    public override System.String ToString()
    {
      System.String str = null;
      try
      {
        str = m_impl._toString();
      }
      catch (System.Exception exc)
      {
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
        str = null;
      }
      return str;
    }

    protected bool getBoolValue(int iMetaIndex)
    {
      // Convert.ToBoolean accepts "True" or "False" in any case, and a null string gives false;
      // any other text throws a FormatException that does not pass through reThrow.
      return System.Convert.ToBoolean(getStringValue(iMetaIndex));
    }

    protected System.Byte getByteValue(int iMetaIndex)
    {
      System.String sValue = getStringValue(iMetaIndex);
      System.Byte value = new System.Byte();
      try
      {
        // Byte.Parse uses the current culture; "256" overflows and a null string throws, and both
        // end in a plain BdeException through reThrow.
        value = System.Byte.Parse(sValue);
      }
      catch (System.Exception exc)
      {
        // The raw string is logged with its meta index before reThrow logs the exception itself.
        CPP_Logger.errorMessage("Byte(" + sValue + ") parsing error, for meta index " + iMetaIndex);
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
      return value;
    }

    protected System.Int16 getShortValue(int iMetaIndex)
    {
       System.String sValue = getStringValue(iMetaIndex);
       System.Int16 value = new System.Int16();
      try
      {
        value = System.Int16.Parse(sValue);
      }
      catch (System.Exception exc)
      {
        CPP_Logger.errorMessage("Short(" + sValue + ") parsing error, for meta index " + iMetaIndex);
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
      return value;
    }

    protected System.Int32 getIntValue(int iMetaIndex)
    {
       System.String sValue = getStringValue(iMetaIndex);
      System.Int32 value = new System.Int32();
      try
      {
        // Same pattern as the other integer readers: "2147483648" overflows Int32 and is reported
        // through the error log and reThrow.
        value = System.Int32.Parse(sValue);
      }
      catch (System.Exception exc)
      {
        CPP_Logger.errorMessage("Int(" + sValue + ") parsing error, for meta index " + iMetaIndex);
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
      return value;
    }

    protected System.Int64 getLongValue(int iMetaIndex)
    {
       System.String sValue = getStringValue(iMetaIndex);
      System.Int64 value = new System.Int64();
      try
      {
        value = System.Int64.Parse(sValue);
      }
      catch (System.Exception exc)
      {
        CPP_Logger.errorMessage("Long(" + sValue + ") parsing error, for meta index " + iMetaIndex);
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
      return value;
    }

    protected System.Double getDoubleValue(int iMetaIndex)
    {
       System.String sValue = getStringValue(iMetaIndex);
      System.Double value = new System.Double();
      try
      {
        // The invariant format makes "1.5" parse the same way under every culture, matching what
        // setDoubleValue writes.
        value = (System.Double)System.Convert.ChangeType(sValue, typeof(System.Double), 
                                                         System.Globalization.NumberFormatInfo.InvariantInfo);
      }
      catch (System.Exception exc)
      {
        CPP_Logger.errorMessage("Double(" + sValue + ") parsing error, for meta index " + iMetaIndex);
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
      return value;
    }

    protected System.DateTime getDateTimeValue(int iMetaIndex)
    {
      System.String sValue = getStringValue(iMetaIndex);
      System.DateTime value = new System.DateTime();
      try
      {
        // setDateTimeValue's pattern under the same current culture (its time separator and
        // calendar); the Z it labels the unconverted time with is read back without shifting it.
        value = System.DateTime.ParseExact(sValue, @"yyyy\-MM\-dd\THH:mm:ssZ",
                                           System.Globalization.CultureInfo.CurrentCulture,
                                           System.Globalization.DateTimeStyles.AdjustToUniversal);
      }
      catch (System.Exception exc)
      {
        CPP_Logger.errorMessage("DateTime(" + sValue + ") parsing error, for meta index " + iMetaIndex);
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
      return value;
    }

    protected System.Single getFloatValue(int iMetaIndex)
    {
       System.String sValue = getStringValue(iMetaIndex);
      System.Single value = new System.Single();
      try
      {
        // Parsed with the invariant format, like getDoubleValue.
        value = (System.Single)System.Convert.ChangeType(sValue, typeof(System.Single),
                                                         System.Globalization.NumberFormatInfo.InvariantInfo);      }
      catch (System.Exception exc)
      {
        CPP_Logger.errorMessage("Float(" + sValue + ") parsing error, for meta index " + iMetaIndex);
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
      return value;
    }

    protected System.Decimal getBigintegerValue(int iMetaIndex)
    {
      System.String sValue;
      System.Decimal decimalValue = new System.Decimal();
      sValue = getStringValue(iMetaIndex);
      try
      {
        // Convert.ToDecimal uses the current culture, unlike the double and float readers, and
        // turns a null string into 0 rather than failing.
        decimalValue = System.Convert.ToDecimal(sValue);
      }
      catch (System.Exception exc)
      {
        CPP_Logger.errorMessage("BigInteger(" + sValue + ") parsing error, for meta index " + iMetaIndex);
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
      return decimalValue;
    }

    protected System.Decimal getBigdecimalValue(int iMetaIndex)
    {
      System.String sValue;
      System.Decimal decimalValue = new System.Decimal();
      sValue = getStringValue(iMetaIndex);      try
      {
        decimalValue = System.Convert.ToDecimal(sValue);
      }
      catch (System.Exception exc)
      {
        CPP_Logger.errorMessage("BigDecimal(" + sValue + ") parsing error, for meta index " + iMetaIndex);
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
      return decimalValue;
    }

    protected System.Char getCharValue(int iMetaIndex)
    {
       System.String str = getStringValue(iMetaIndex);
      System.Char ch = new System.Char();
      try
      {
        // Succeeds only for a string of exactly one character; "ab" or an empty string throws a
        // FormatException, and null throws as well.
        ch = System.Convert.ToChar(str);
      }
      catch (System.Exception exc)
      {
        CPP_Logger.errorMessage("Char(" + str + ") parsing error, for meta index " + iMetaIndex);
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
      return ch;
    } 

    protected System.String getTextValue(int iMetaIndex)
    {
      return getStringValue(iMetaIndex);
    }

    protected System.String getStringValue(int iMetaIndex)
    {
      System.String value = null;
      try
      {
        // Column 0 of the row is the item name passed to the proxy; a value is returned only when
        // the read succeeds, since reThrow never returns.
        value = m_impl.getValue(getMetaData(iMetaIndex, ITEM_NAME));
      }
      catch(System.Exception exc)
      {
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }

      return value;
    }

    protected System.DateTime getDateValue(int iMetaIndex)
    {
      // Parses with the current culture and drops the time part; parse failures here reach the
      // caller as they are, without reThrow.
      return System.DateTime.Parse(getStringValue(iMetaIndex)).Date;
		}

    protected System.DateTime getTimeValue(int iMetaIndex)
    {
      // A time-only string such as "14:30:00" parses onto the current date.
      return System.DateTime.Parse(getStringValue(iMetaIndex));
    }

    protected void setBoolValue(int iMetaIndex, bool value)
    {
      // "" + value formats through ToString; for bool this gives "True" or "False", the form
      // getBoolValue reads back.
      setStringValue(iMetaIndex, "" + value);
    }

    protected void setByteValue(int iMetaIndex, System.Byte value)
    {
      setStringValue(iMetaIndex, "" + value);
    } 

    protected void setShortValue(int iMetaIndex, System.Int16 value)
    {
      setStringValue(iMetaIndex, "" + value);
    } 

    protected void setIntValue(int iMetaIndex, System.Int32 value)
    {
      setStringValue(iMetaIndex, "" + value);
    }

    protected void setLongValue(int iMetaIndex, System.Int64 value)
    {
      setStringValue(iMetaIndex, "" + value);
    }

    protected void setDoubleValue(int iMetaIndex, System.Double value)
    {
      // Invariant round-trip text, the form getDoubleValue parses.
      setStringValue(iMetaIndex, value.ToString("R", System.Globalization.CultureInfo.InvariantCulture));
    }

    protected void setBigintegerValue(int iMetaIndex, System.Decimal value)
    {
      // Formatted with the current culture, which getBigintegerValue also parses with, so writer
      // and reader must run under the same culture.
      setStringValue(iMetaIndex, "" + value);
    }

    protected void setBigdecimalValue(int iMetaIndex, System.Decimal value)
    {
      setStringValue(iMetaIndex, "" + value);
    }

    protected void setCharValue(int iMetaIndex, System.Char value)
    {
      setStringValue(iMetaIndex, "" + value);
    }

    protected void setTextValue(int iMetaIndex, System.String value)
    {
      setStringValue(iMetaIndex, value);
    }

    protected void setStringValue(int iMetaIndex, System.String value)
    {      int i;
      System.String typeInfo = null;
      ArrayList list = null;
      System.Array facets = null;

      // Looked up before the try block, so an exception thrown here by a subclass's getMetaData
      // escapes without reThrow.
      System.String path = getMetaData(iMetaIndex, ITEM_NAME);

      try
      {
        i = ITEM_FACET_START;
        // Reads the first facet column and advances i, so each loop pass reads the next column.
        typeInfo = getMetaData(iMetaIndex, i++);
        // A null in column 2 means the field has no facets and the value is written by name alone;
        // otherwise every facet is gathered and passed along with the type column.
        if(typeInfo != null)
        {
          list = new ArrayList();
          // Collects consecutive non-null columns: a row of name, type, "f1", "f2" and nothing
          // after yields the facets "f1" and "f2".
          while (typeInfo != null)
          {
            list.Add(typeInfo);
            typeInfo = getMetaData(iMetaIndex, i++);
          }
          facets = list.ToArray();
          // With facets, only the typed setValue writes the value.
          m_impl.setValue(path, getMetaData(iMetaIndex, ITEM_TYPE), facets, value);
        }
        else
          m_impl.setValue(path, value);
      }
      catch (System.Exception exc)
      {
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
    }

    protected void setDateValue(int iMetaIndex, System.DateTime value)
    {
      // Date part only; getDateValue parses it back and truncates it to midnight.
      setStringValue(iMetaIndex, value.ToString("yyyy-MM-dd"));
    }

    protected void setTimeValue(int iMetaIndex, System.DateTime value)
    {
      // Time part only; read back through getTimeValue it lands on the current date.
      setStringValue(iMetaIndex, value.ToString("HH:mm:ss"));      
    }

    protected void setDateTimeValue(int iMetaIndex, System.DateTime value)
    {
      setStringValue(iMetaIndex, value.ToString(@"yyyy\-MM\-dd\THH:mm:ssZ"));
    }  

    protected bool hasValue(int iMetaIndex)
    {
      bool value = false;
      try
      {
        // Asks the proxy by item name whether a value is set; failures still end in reThrow, so
        // the false below is never returned.
        value = m_impl.hasValue(getMetaData(iMetaIndex, ITEM_NAME));
      }
      catch (System.Exception exc)
      {
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
        value = false;
      }
      return value;
    }

    protected void unsetValue(int iMetaIndex)
    {
      try
      {
        m_impl.unSetValue(getMetaData(iMetaIndex, ITEM_NAME));
      }
      catch(System.Exception exc)
      {
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
    }

    protected BdeIterator listComponents(int iMetaIndex)
    {
      BdeIterator bi;
      try
      {
        // The native list for this item's name is attached through setImpl to the wrapper the
        // subclass supplies.
        bi = _createComponentIterator(iMetaIndex);
        bi.setImpl(m_impl.listComponents(getMetaData(iMetaIndex, ITEM_NAME)));
        return bi;
      }
      catch(System.Exception exc)
      {
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
      // Reached only if reThrow returned, which it never does.
      return null;
    }

    protected bool hasComponent(int iMetaIndex)
    {
      try
      {
        return m_impl.hasComponent(getMetaData(iMetaIndex, ITEM_NAME));
      }
      catch(System.Exception exc)
      {
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
      return false;
    }

    protected void getComponent(int iMetaIndex, BusinessDataEntity newComponent)
    {
      try
      {
        // Replaces the proxy the new wrapper created in its constructor with the one the native
        // side returns for this item's name.
        newComponent.setImpl(m_impl.getComponent(getMetaData(iMetaIndex, ITEM_NAME)));
      }
      catch(System.Exception exc)
      {
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
    }

    protected void createComponent(BusinessDataEntity component)
    {
      try
      {
        // Hands over the component wrapper's proxy, not the wrapper itself, so the component must
        // already hold a proxy, for instance from its constructor.
        m_impl.createComponent(component.getImpl());
      }
      catch (Exception exc)
      {
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
    }

    protected void changeComponent(BusinessDataEntity component)
    {
      try
      {
        m_impl.changeComponent(component.getImpl());
      }
      catch (Exception exc)
      {
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
    }

    protected void deleteComponent(BusinessDataEntity component)
    {
      try
      {
        m_impl.deleteComponent(component.getImpl());
      }
      catch (Exception exc)
      {
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
    }

    protected void deleteExistingComponent(BusinessDataEntity component)
    {
      try
      {
        m_impl.deleteExistingComponent(component.getImpl());
      }
      catch (Exception exc)
      {
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
    }

    protected void getComplexValue(int iMetaIndex, BusinessDataEntity complexValue)
    {
      try
      {
        // Same handover as getComponent, for a value of complex type rather than a child
        // component.
        complexValue.setImpl(m_impl.getComplexValue(getMetaData(iMetaIndex, ITEM_NAME)));
      }
      catch (System.Exception exc)
      {
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
    }

    protected void setComplexValue(int iMetaIndex, BusinessDataEntity complexValue)
    {
      try
      {
        m_impl.setComplexValue(getMetaData(iMetaIndex, ITEM_NAME), complexValue.getImpl());
      }
      catch (System.Exception exc)
      {
        GalraVio.Adapter.Bde.BdeException.reThrow(exc);
      }
    }

    /// <summary>
    /// Used by getComponent, getComplexValue and BdeResultException.GetBdeMessage to point a
    /// freshly built wrapper at a proxy obtained from the native layer.
    /// </summary>
    internal void setImpl(com.solralio.bdeimpl.CPP_BdeProxy bdeImpl)
    {
      m_impl = bdeImpl;
    }

    internal com.solralio.bdeimpl.CPP_BdeProxy getImpl()
    {
      return m_impl;
    }
  } // class BusinessDataEntity
} // namespace GalraVio.Adapter.BdeImpl
