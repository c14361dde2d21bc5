/*
 * Base for entity classes whose attributes live as strings in a native proxy held in m_impl.
 * Subclasses supply getMetaData, a table indexed by attribute. Its ITEM_NAME column names the
 * proxy attribute, ITEM_TYPE gives the attribute's type, and columns from ITEM_FACET_START hold
 * facets until a null entry. Typed getters read through getStringValue and parse the text, while
 * typed setters format the value and call setStringValue. Every proxy call sits in a try block
 * whose failure reThrow logs and turns into a BdeException. Child components are other entities
 * re-pointed at child proxies with setImpl.
 */
using System;
using System.Runtime.InteropServices;
using System.Globalization;
using System.Collections;

namespace com.solralio.bdeimpl
{
	public abstract class BusinessDataEntity
	{
	/// <summary>
	/// Types of meta data information
	/// </summary>
		public static int ITEM_NAME = 0;
		public static int ITEM_TYPE = 1;
		/// <summary>
		/// Facet columns start here and continue until getMetaData returns null, which is the stop
		/// signal setStringValue depends on.
		/// </summary>
		public static int ITEM_FACET_START = 2;
		
	/// <summary>
	/// Returns BDE implementation
	/// </summary>
		public GalraVio.Adapter.Bde.CPP_BdeProxy m_impl;
		
	/// <summary>
	/// Hook method to create iterators for this object
	/// </summary>
		protected abstract BdeIterator _createComponentIterator(System.Int32 index);
		
	/// <summary>
	/// Hook method to retrieve meta data information for a item
	/// </summary>
		protected abstract System.String getMetaData(int ItemIndex, int ProperyIndex);
				
	/// <summary>
	/// Constructor
	/// </summary>
		public BusinessDataEntity(System.String BdeName)
		{
			// A failure creating the proxy is logged and rethrown as a BdeException, so the
			// constructor does not complete after a failed proxy creation.
			try
			{
				m_impl = new GalraVio.Adapter.Bde.CPP_BdeProxy(BdeName);
			}
			catch (System.Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}
		
	/// <summary>
	/// Returns a string description of the object
	/// </summary>
		public virtual System.String toString()
		{
			System.String returnValue = null;	
			try
			{
				// Returns the proxy's own description; BdeMessage overrides this to build text
				// from its message fields instead.
				returnValue = m_impl._toString();

			}
			catch (System.Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
				returnValue = null;
			}
			return returnValue;
		}


	// The getXXXValue() and setXXXValue(XXX value) methods are used for convenient access
	// to the get and set methods of the raw methods
		[return: MarshalAs(UnmanagedType.U1)]
		protected System.Boolean getBooleanValue(int iMetaIndex)
		{
			// This call is not in a try block. Convert.ToBoolean accepts "True" or "false" in any
			// case and returns false for a null string. Other text such as "1" throws a raw
			// FormatException that does not pass through reThrow.
			return Convert.ToBoolean(getStringValue(iMetaIndex));
		}
		
		protected System.Byte getByteValue(int iMetaIndex)
		{
			string returnValue = getStringValue(iMetaIndex);
			byte bValue = 0;
			try
			{
				// Byte.Parse uses the current culture; "256" overflows and non-numeric text or
				// null fails, each case logged with the meta index and rethrown as a BdeException.
				bValue = Byte.Parse(returnValue);
			}
			catch (System.Exception ex)
			{
				GalraVio.Adapter.Bde.CPP_Logger.errorMessage("Byte(" + returnValue + ") parsing error, for meta index " + iMetaIndex);
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return bValue;
		}
		
		protected System.Int16 getShortValue(int iMetaIndex)
		{
			string returnValue = getStringValue(iMetaIndex);
			short iValue = 0;
			try
			{
				// Same pattern within the Int16 range, so "40000" fails and is logged as a Short
				// parsing error.
				iValue = Int16.Parse(returnValue);
			}
			catch (System.Exception ex)
			{
				GalraVio.Adapter.Bde.CPP_Logger.errorMessage("Short(" + returnValue + ") parsing error, for meta index " + iMetaIndex);
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return iValue;
		}
		
		protected System.Int32 getIntValue(int iMetaIndex)
		{
			string returnValue = getStringValue(iMetaIndex);
			System.Int32 iValue = 0;
			try
			{
				// Int32.Parse rejects a decimal point, so "1.0" fails just like a value beyond the
				// Int32 range.
				iValue = Int32.Parse(returnValue);
			}
			catch (System.Exception ex)
			{
				GalraVio.Adapter.Bde.CPP_Logger.errorMessage("Int(" + returnValue + ") parsing error, for meta index " + iMetaIndex);
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return iValue;
		}
		
		protected System.Int64 getLongValue(int iMetaIndex)
		{
			string returnValue = getStringValue(iMetaIndex);
			Int64 iValue = 0;
			try
			{
				iValue = Int64.Parse(returnValue);
			}
			catch (System.Exception ex)
			{
				GalraVio.Adapter.Bde.CPP_Logger.errorMessage("Long(" + returnValue + ") parsing error, for meta index " + iMetaIndex);
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return iValue;
		}
		
		protected System.Double getDoubleValue(int iMetaIndex)
		{
			string returnValue = getStringValue(iMetaIndex);
			double dValue = 0.0;
			try
			{
				// Unlike the integer getters, this parses with the invariant culture, so "1.5"
				// reads as 1.5 whatever the machine's culture.
				dValue = (double) Convert.ChangeType(returnValue, typeof(double), NumberFormatInfo.InvariantInfo);
			}
			catch (System.Exception ex)
			{
				GalraVio.Adapter.Bde.CPP_Logger.errorMessage("Double(" + returnValue + ") parsing error, for meta index " + iMetaIndex);
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return dValue;
		}
		
		protected System.Single getFloatValue(int iMetaIndex)
		{
			string returnValue = getStringValue(iMetaIndex);
			float dValue = 0;
			try
			{
				dValue = (float) Convert.ChangeType(returnValue, typeof(float), NumberFormatInfo.InvariantInfo);
			}
			catch (System.Exception ex)
			{
				GalraVio.Adapter.Bde.CPP_Logger.errorMessage("Float(" + returnValue + ") parsing error, for meta index " + iMetaIndex);
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return dValue;
		}
		
		protected System.Decimal getBigintegerValue(int iMetaIndex)
		{
			string returnValue = getStringValue(iMetaIndex);
			decimal iValue = 0;
			try
			{
				// Convert.ToDecimal uses the current culture and returns 0 for a null string, so a
				// missing value reads as 0 here rather than failing. Fractional text is kept, not
				// rounded.
				iValue = System.Convert.ToDecimal(returnValue);

			}
			catch (System.Exception ex)
			{
				GalraVio.Adapter.Bde.CPP_Logger.errorMessage("BigInteger(" + returnValue + ") parsing error, for meta index " + iMetaIndex);
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return iValue;
		}
		
		protected System.Decimal getBigdecimalValue(int iMetaIndex)
		{
			string returnValue = getStringValue(iMetaIndex);
			decimal dValue = 0;
			try
			{
				// Same conversion as getBigintegerValue; setBigdecimalValue also formats with the
				// current culture, so a value reads back as written under that culture.
				dValue = System.Convert.ToDecimal(returnValue);

			}
			catch (System.Exception ex)
			{
				GalraVio.Adapter.Bde.CPP_Logger.errorMessage("BigDecimal(" + returnValue + ") parsing error, for meta index " + iMetaIndex);
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return dValue;
		}

		
		[return: MarshalAs(UnmanagedType.U2)]
		protected System.Char getCharValue(int iMetaIndex)
		{
			string returnValue = getStringValue(iMetaIndex);
			char charValue = '\0';
			try
			{	
				// Convert.ToChar needs a string of exactly one character. "" or "ab" throws
				// FormatException and null throws ArgumentNullException, both logged and rethrown.
				charValue = Convert.ToChar(returnValue);
			}
			catch (System.Exception ex)
			{
				GalraVio.Adapter.Bde.CPP_Logger.errorMessage("Char(" + returnValue + ") parsing error, for meta index " + iMetaIndex);
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return charValue;
		}
		protected System.String getTextValue(int iMetaIndex)
		{
			return getStringValue(iMetaIndex);
		}
		protected System.String getStringValue(int iMetaIndex)
		{
			System.String returnValue = null;

			try
			{
				// Every typed getter comes through here. The attribute name from column ITEM_NAME
				// is looked up in the proxy, so proxy failures become BdeExceptions before any
				// parsing starts.
				returnValue = m_impl.getValue(getMetaData(iMetaIndex, ITEM_NAME));
			}
			catch (System.Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return returnValue;
		}
		protected System.DateTime getDateValue(int iMetaIndex)
		{	
			System.String returnValue = this.getStringValue(iMetaIndex);
				
			// DateTime.Parse uses the current culture and sits outside any try, so bad text throws
			// a raw FormatException. Date then drops the time, e.g. "2000-01-02 13:05:00" gives
			// 2000-01-02 00:00:00.
			System.DateTime DateObject=DateTime.Parse(returnValue);
			return DateObject.Date;
		}
		protected System.DateTime getTimeValue(int iMetaIndex)
		{
			System.String returnValue = getStringValue(iMetaIndex);
			// A time-only string such as "13:05:00" parses onto the current date, since
			// DateTime.Parse fills in today's date.
			return DateTime.Parse(returnValue);
		}
		protected System.DateTime getDateTimeValue(int iMetaIndex)
		{
			System.String returnValue = getStringValue(iMetaIndex);
			return DateTime.Parse(returnValue);
		}
		protected void setBooleanValue(int iMetaIndex, [MarshalAs(UnmanagedType.U1)] bool value)
		{
			// String concatenation yields "True" or "False", which getBooleanValue reads back.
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
		protected void setBigintegerValue(int iMetaIndex, Decimal value)
		{
			// Concatenation formats with the current culture, so 1.5m may be written as "1,5";
			// getBigintegerValue parses under that same culture, and fractions are not removed.
			setStringValue(iMetaIndex, "" + value);
		}
		protected void setBigdecimalValue(int iMetaIndex, Decimal value)
		{
			setStringValue(iMetaIndex, "" + value);
		}
		protected void setTextValue(int iMetaIndex, System.String value)
		{
			setStringValue(iMetaIndex, value);
		}
		protected void setStringValue(int iMetaIndex, System.String value)
		{
			// Read before the try block, so an exception thrown by a subclass's getMetaData here
			// is not passed through reThrow.
			System.String metaData = getMetaData(iMetaIndex, ITEM_NAME);
			int i;
			try
			{
				System.String facet = null;
				i = ITEM_FACET_START;
				// Example: facets sit in columns 2 and 3 and column 4 is null. This reads column
				// 2, the loop adds it and column 3, then stops at the null, leaving two entries in
				// facetArray.
				facet = getMetaData(iMetaIndex, i);
				i++;
				if (facet != null)
				{
					System.Collections.ArrayList facetList = new ArrayList();
					while (facet != null)
					{
						facetList.Add(facet);
						facet = getMetaData(iMetaIndex, i);
						i++;
					}
					Array facetArray = facetList.ToArray();
					// With facets, the proxy also gets the ITEM_TYPE entry and the facet array.
					// Without any, the two-argument overload sends just the name and value.
					m_impl.setValue(metaData, getMetaData(iMetaIndex, ITEM_TYPE), facetArray, value);
				}
				else
					m_impl.setValue(metaData, value);
			}
			catch (System.Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}
		protected void setDateValue(int iMetaIndex, System.DateTime value)
		{
			setStringValue(iMetaIndex, value.ToString("yyyy-MM-dd"));
		}
		protected void setTimeValue(int iMetaIndex, System.DateTime value)
		{
			// HH is the 24-hour clock, and the colons follow the current culture's time separator.
			// The date part is dropped, so getTimeValue reads the value back on the current date.
			setStringValue(iMetaIndex, value.ToString("HH:mm:ss"));
		}
		protected void setDateTimeValue(int iMetaIndex, System.DateTime value)
		{
			// A 24-hour clock, for example "2000-01-02 13:05:00", which getDateTimeValue reads back
			// under the same culture.
			setStringValue(iMetaIndex, value.ToString("yyyy-MM-dd HH:mm:ss"));
		}
		[return: MarshalAs(UnmanagedType.U1)]
		protected System.Boolean hasValue(int iMetaIndex)
		{
			System.Boolean returnValue;
			try
			{
				// Asks the proxy by attribute name whether the attribute is set; BdeMessage's has
				// checks for plain attributes rely on this.
				returnValue = m_impl.hasValue(getMetaData(iMetaIndex, ITEM_NAME));
			}
			catch (System.Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
				returnValue = false;
			}
			return returnValue;
		}
		protected void unsetValue(int iMetaIndex)
		{
			try
			{
				m_impl.unSetValue(getMetaData(iMetaIndex, ITEM_NAME));
			}
			catch (System.Exception ex)
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}
		/// Composite attribute handling

		protected BdeIterator listComponents(System.Int32 iMetaIndex)
		{
			BdeIterator newComponent;
			try 
			{
				// The subclass hook supplies the typed iterator. If it returns null, as
				// BdeMessage's does, setImpl raises a NullReferenceException that reThrow turns
				// into a BdeException carrying only its message.
				newComponent = _createComponentIterator(iMetaIndex);
				newComponent.setImpl(m_impl.listComponents(getMetaData(iMetaIndex, ITEM_NAME)));
				return newComponent;
			} 
			catch (System.Exception ex) 
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return null;
		}
		
		[return: MarshalAs(UnmanagedType.U1)]
		protected System.Boolean hasComponent(System.Int32 iMetaIndex)
		{
			System.Boolean returnValue;
			try 
			{
				returnValue = m_impl.hasComponent(getMetaData(iMetaIndex, ITEM_NAME));
				return returnValue;
			} 
			catch (System.Exception ex) 
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
			return false;
		}
		protected void getComponent(System.Int32 iMetaIndex, BusinessDataEntity newComponent)
		{
			try 
			{
				// The caller creates the empty typed wrapper, as getMessageDetails does with a new
				// BdeMessageDetails for index 9. This call points that wrapper at the child proxy
				// returned for that name.
				GalraVio.Adapter.Bde.CPP_BdeProxy comp = m_impl.getComponent(getMetaData(iMetaIndex, ITEM_NAME));
				
				newComponent.setImpl(comp);
			} 
			catch (System.Exception ex) 
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}
		
		protected void createComponent(BusinessDataEntity component)
		{
			try 
			{
				// Hands the component's proxy to this entity's proxy; the change and delete
				// methods below follow the same pattern with their matching proxy calls.
				m_impl.createComponent(component.getImpl());
			} 
			catch (System.Exception ex) 
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}
		protected void changeComponent(BusinessDataEntity component) 
		{
			try 
			{
				m_impl.changeComponent(component.getImpl());
			} 
			catch (System.Exception ex) 
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}
		protected void deleteComponent(BusinessDataEntity component)
		{
			try 
			{
				m_impl.deleteComponent(component.getImpl());
			} 
			catch (System.Exception ex) 
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}
		protected void deleteExistingComponent(BusinessDataEntity component)
		{
			try 
			{
				m_impl.deleteExistingComponent(component.getImpl());
			} 
			catch (System.Exception ex) 
			{
				com.solralio.bde.BdeException.reThrow(ex);
			}
		}
	
		internal void setImpl(GalraVio.Adapter.Bde.CPP_BdeProxy bdeImpl)
		{
			// Replaces the proxy this wrapper reads and writes; getComponent and
			// BdeResultException.getBdeMessage use it to attach a wrapper to an existing proxy.
			m_impl = bdeImpl;
		}
		internal GalraVio.Adapter.Bde.CPP_BdeProxy getImpl()
		{
			// Exposes the proxy so another entity's createComponent, changeComponent and delete
			// calls can pass it to their own proxy.
			return m_impl;
		}
	}
}//end namespace
