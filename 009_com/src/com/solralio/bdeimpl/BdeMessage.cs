using System;
using System.Runtime.InteropServices;
using com.solralio.bde;

namespace com.solralio.bdeimpl
{
	public partial class BdeMessage : BusinessDataEntity, IBdeMessage
	{
		
	/// <c>hasMessageDetails</c> Return if the object has the composite attribute message details
	/// <returns>
	/// <c>System.Boolean</c> true if the object has the composite attribute message details, false otherwise.
	/// </returns>
		[return: MarshalAs(UnmanagedType.U1)]
		virtual 
		public System.Boolean hasMessageDetails()
		{
			// Indices 1 to 8 are simple attributes and 9 to 10 are components. These numbers must
			// match the rows of s_metaData.
			return hasComponent(9);
		}
		
	/// <c>getMessageDetails</c> Returns the composite attribute message details
	/// <returns>
	/// <c>IBdeMessageDetails</c> returns the composite attribute message details
	/// </returns>
		virtual 
		public IBdeMessageDetails getMessageDetails()
		{
			BdeMessageDetails component = new BdeMessageDetails();
			// Fills the new empty details entity with the native component.
			getComponent(9, component);
			return component;
		}
		
	/// <c>hasMessageReference</c> Return if the object has the composite attribute message reference
	/// <returns>
	/// <c>System.Boolean</c> true if the object has the composite attribute message reference, false otherwise.
	/// </returns>
		[return: MarshalAs(UnmanagedType.U1)]
		virtual 
		public System.Boolean hasMessageReference()
		{
			return hasComponent(10);
		}
		
	/// <c>getMessageReference</c> Returns the composite attribute message reference
	/// <returns>
	/// <c>IBdeMessageReference</c> returns the composite attribute message reference
	/// </returns>
		virtual 
		public IBdeMessageReference getMessageReference()
		{
			BdeMessageReference component = new BdeMessageReference();
			getComponent(10, component);
			return component;
		}
		
	/// <c>getMessageIndex</c> Returns the attribute message index
	/// <returns>
	/// <c>System.String</c> contents of attribute message index
	/// </returns>
		virtual 
		public System.String getMessageIndex()
		{
			// The message index is at row 8. These rows are checked with hasValue because they may
			// be unset.
			return getStringValue(8);
		}
		
	/// <c>hasMessageIndex</c> Checks if attribute message index has a value
	/// <returns>
	/// <c>System.Boolean</c> true if attribute message index has a value, false otherwise.
	/// </returns>
		[return: MarshalAs(UnmanagedType.U1)]
		virtual 
		public System.Boolean hasMessageIndex()
		{
			return hasValue(8);
		}
		
	/// <c>getMessageCorrectiveAction</c> Returns the attribute message corrective action
	/// <returns>
	/// <c>System.String</c> contents of attribute message corrective action
	/// </returns>
		virtual 
		public System.String getMessageCorrectiveAction()
		{
			return getStringValue(5);
		}
		
	/// <c>hasMessageCorrectiveAction</c> Checks if attribute message corrective action has a value
	/// <returns>
	/// <c>System.Boolean</c> true if attribute message corrective action has a value, false otherwise.
	/// </returns>
		[return: MarshalAs(UnmanagedType.U1)]
		virtual 
		public System.Boolean hasMessageCorrectiveAction()
		{
			return hasValue(5);
		}
		
	/// <c>getMessageAdditionalHelpText</c> Returns the attribute message additional help text
	/// <returns>
	/// <c>System.String</c> contents of attribute message additional help text
	/// </returns>
		virtual 
		public System.String getMessageAdditionalHelpText()
		{
			return getStringValue(6);
		}
		
	/// <c>hasMessageAdditionalHelpText</c> Checks if attribute message additional help text has a value
	/// <returns>
	/// <c>System.Boolean</c> true if attribute message additional help text has a value, false otherwise.
	/// </returns>
		[return: MarshalAs(UnmanagedType.U1)]
		virtual 
		public System.Boolean hasMessageAdditionalHelpText()
		{
			return hasValue(6);
		}
		
	/// <c>getMessageAdditionalHelpURI</c> Returns the attribute message additional help URI
	/// <returns>
	/// <c>System.String</c> contents of attribute message additional help URI
	/// </returns>
		virtual 
		public System.String getMessageAdditionalHelpURI()
		{
			return getStringValue(7);
		}
		
	/// <c>hasMessageAdditionalHelpURI</c> Checks if attribute message additional help URI has a value
	/// <returns>
	/// <c>System.Boolean</c> true if attribute message additional help URI has a value, false otherwise.
	/// </returns>
		[return: MarshalAs(UnmanagedType.U1)]
		virtual 
		public System.Boolean hasMessageAdditionalHelpURI()
		{
			return hasValue(7);
		}
		
	/// <c>getMessageCode</c> Returns the attribute message code
	/// <returns>
	/// <c>System.String</c> contents of attribute message code
	/// </returns>
		virtual 
		public System.String getMessageCode()
		{
			// Code, type, text, source and the other rows 1 to 4 have no has... check; they are
			// read directly.
			return getStringValue(1);
		}
		
	/// <c>getMessageSource</c> Returns the attribute message source
	/// <returns>
	/// <c>System.String</c> contents of attribute message source
	/// </returns>
		virtual 
		public System.String getMessageSource()
		{
			return getStringValue(4);
		}
		
	/// <c>getMessageText</c> Returns the attribute message text
	/// <returns>
	/// <c>System.String</c> contents of attribute message text
	/// </returns>
		virtual 
		public System.String getMessageText()
		{
			return getStringValue(3);
		}
		
		/// <c>getMessageType</c> Returns the attribute message type
		/// <returns>
		/// <c>System.String</c> contents of attribute message type
		/// </returns>
		virtual 
		public System.String getMessageType()
		{
			return getStringValue(2);
		}

	/// <c>toString</c> Returns the string representation of this object
	/// <returns>
	/// <c>System.String</c> the message text followed by the texts of the message details
	/// </returns>
		public override System.String toString()
		{
			System.String returnValue = null;
			try
			{
				// Builds "text: detail1: detail2", with each detail's own toString added in
				// iteration order.
				returnValue = getMessageText();
			if (hasMessageDetails())
				{
					IBdeMessageIterator iter = getMessageDetails().getMessages();
					while (iter.hasMoreElements())
					{
						com.solralio.bde.IBdeMessage iMessage = iter.nextElement();
						returnValue += ": " + iMessage.toString();
					}
				}
			}
			catch (System.Exception e)
			{
				// A failing detail keeps the text already built; only a failure before the text
				// was read gives this fixed text.
				if (returnValue == null)
					returnValue = "Message does not contain messageText";
			}
			return returnValue;
		}

		
	/// <c>_createComponentIterator</c> 
	/// The Services have no composite attributes, so no iterator implementation is required
		protected override BdeIterator _createComponentIterator(int index)
		{
			// Returning null makes listComponents fail for this type.
			return null;
		}
		
	/// <c>getMetaData</c> 
	/// Returns the metadata associated with the BDE instance. The internal structure is
	/// meta[x][y] with x = element number and y is the meta data value for the element.
	/// meta[x][0] returns the element name
	/// meta[x][1] returns the element type
	/// meta[x][2] returns the first facet value
	/// meta[x][2+n] returns the n facet value.
	/// If no meta data is available, null is returned.
	/// <returns>
	/// 
	/// <c>System.String</c> string representation of the meta data at the specified position
	/// </returns>
		protected override System.String getMetaData(int ItemIndex, int ProperyIndex)
		{
			System.String returnValue;
			try
			{
				// An out-of-range index throws and yields null. That null is the end marker for
				// the facet loop in setStringValue.
				returnValue = s_metaData[ItemIndex, ProperyIndex];
			}
			catch (System.Exception ex)
			{
				returnValue = null;
			}
			return returnValue;
		}
		
		
		/// <summary>
		/// This is rows by columns in the layout described above. Nothing shown fills it in.
		/// </summary>
		private System.String[,] s_metaData;
	}//end of class
}
