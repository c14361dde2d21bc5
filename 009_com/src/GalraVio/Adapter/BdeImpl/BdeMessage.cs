/*
 * Gives typed read access to a message entity named "BdeMessage". Each getter passes a row index
 * of s_metaData to the base class, which takes the item name from column 0 and reads it through
 * the native proxy. Rows 1 to 8 are string fields, and rows 9 and 10 are child components copied
 * into fresh wrappers. ToString builds readable text from the message and its nested detail
 * messages.
 */
using System;
using GalraVio.Adapter.Bde;

namespace GalraVio.Adapter.BdeImpl
{
  public partial class BdeMessage : BusinessDataEntity, GalraVio.Adapter.Bde.IBdeMessage
  {
    /// <summary>
    /// Row numbers are the meta indices the getters use; column 0 is the item name and column 1 its
    /// type. No row has a third column, so every facet lookup returns null and setStringValue takes
    /// its untyped path.
    /// </summary>
    private System.String[,] s_metaData = {
      { "BdeMessage", null },
      { "messageCode", "string" },
      { "messageType", "string" },
      { "messageText", "string" },
      { "messageSource", "string" },
      { "messageCorrectiveAction", "string" },
      { "messageAdditionalHelpText", "string" },
      { "messageAdditionalHelpURI", "string" },
      { "messageIndex", "string" },
      { "BdeMessageDetails", "Comp" },
      { "BdeMessageReference", "Comp" } };

    public BdeMessage() : base("BdeMessage")
    {
    }

    public virtual bool HasMessageDetails()
    {
      return hasComponent(9);
    }

    public virtual GalraVio.Adapter.Bde.IBdeMessageDetails GetMessageDetails()
    {
      // The new wrapper creates its own proxy, which getComponent then replaces with the native
      // component's proxy.
      BdeMessageDetails messageDetails = new BdeMessageDetails();
      getComponent(9, messageDetails);
      return messageDetails;
    }

    public virtual bool HasMessageReference()
    {
      return hasComponent(10);
    }

    public virtual GalraVio.Adapter.Bde.IBdeMessageReference GetMessageReference()
    {
      BdeMessageReference messageReference = new BdeMessageReference();
      getComponent(10, messageReference);
      return messageReference;
    }

    public virtual System.String GetMessageIndex()
    {
      return getStringValue(8);
    }

    public virtual bool HasMessageIndex()
    {
      return hasValue(8);
    }

    public virtual System.String GetMessageCorrectiveAction()
    {
      return getStringValue(5);
    }

    public virtual bool HasMessageCorrectiveAction()
    {
      return hasValue(5);
    }

    public virtual System.String GetMessageAdditionalHelpText()
    {
      return getStringValue(6);
    }

    public virtual bool HasMessageAdditionalHelpText()
    {
      return hasValue(6);
    }

    public virtual System.String GetMessageAdditionalHelpURI()
    {
      return getStringValue(7);
    }

    public virtual bool HasMessageAdditionalHelpURI()
    {
      return hasValue(7);
    }

    public virtual System.String GetMessageCode()
    {
      return getStringValue(1);
    }

    public virtual System.String GetMessageSource()
    {
      return getStringValue(4);
    }

    public virtual System.String GetMessageText()
    {
      return getStringValue(3);
    }

    public virtual System.String GetMessageType()
    {
      return getStringValue(2);
    }

    public override System.String ToString()
    {
      System.String resultText = null;
      try
      {
        resultText = GetMessageText();
        if(HasMessageDetails())
        {
          // Each detail is appended after ": ", and its own ToString appends its details too; text
          // "Failed" with details "A" and "B" gives "Failed: A: B".
          IBdeMessageIterator bmi = GetMessageDetails().GetMessages();
          while(bmi.HasMoreElements())
          {
            IBdeMessage message = bmi.NextElement();
            resultText = resultText + ": " + message.ToString();
          }
        }
      }
      catch(System.Exception)
      {
        // A failing detail keeps the text already built; a failure before the text was read
        // yields this fixed string instead of an exception.
        return resultText ?? "Message does not contain messageText";
      }
      return resultText;
    }

    /// <summary>
    /// No component iterator exists for any index; components here are read one at a time through
    /// getComponent.
    /// </summary>
    protected override BdeIterator _createComponentIterator(int index)
    {
      return null;
    }

    /// <summary>
    /// Any index outside the 11-by-2 table yields null instead of an exception; the base class
    /// reads that null as the end of the facet columns.
    /// </summary>
    protected override System.String getMetaData(int ItemIndex, int ProperyIndex)
    {
      try
      {
        return s_metaData[ItemIndex, ProperyIndex];
      }
      catch(System.Exception)
      {
        return null;
      }
    }

  } // class BdeMessage
} // namespace GalraVio.Adapter.BdeImpl
