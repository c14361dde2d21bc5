/*
 * Converts exceptions from the native wrapper layer into the public, COM-visible exception types.
 * reThrow logs the exception's text, then tests it against the communication, result and generic
 * native types in turn and throws the matching public wrapper. Any other exception becomes a plain
 * BdeException carrying only its text. Each public exception keeps the native object it wraps in
 * its own private field.
 */
using System;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;

namespace GalraVio.Adapter.Bde
{
  /// <summary>
  /// Base exception for the Bde Adapter framework.
  /// </summary>
  [System.Runtime.InteropServices.ComVisible(true)]
	public class BdeException : System.ApplicationException
	{
    private com.solralio.bdeimpl.CPP_BdeException m_impl;

    internal BdeException(com.solralio.bdeimpl.CPP_BdeException ex) : base(ex.ToString())
    {
      m_impl = ex;
    }

    internal BdeException(System.String message) : base(message)
    {
      m_impl = new com.solralio.bdeimpl.CPP_BdeException(message);
    }

    /// <summary>
    /// Every branch throws, so a call never returns and statements after it in callers do not run.
    /// </summary>
    static internal void reThrow(System.Exception ex)
    {
      com.solralio.bdeimpl.CPP_Logger.message(ex.ToString());
      if(ex is com.solralio.bdeimpl.CPP_BdeCommunicationException)
      {
        throw new BdeCommunicationException(ex as com.solralio.bdeimpl.CPP_BdeCommunicationException);
      }
      else if(ex is com.solralio.bdeimpl.CPP_BdeResultException)
      {
        throw new BdeResultException(ex as com.solralio.bdeimpl.CPP_BdeResultException);
      }
      else if(ex is com.solralio.bdeimpl.CPP_BdeException)
      {
        throw new BdeException(ex as com.solralio.bdeimpl.CPP_BdeException);
      }
      else
      {
        // Covers managed failures such as parse errors; the string constructor builds a fresh
        // native exception from this text.
        throw new BdeException(ex.ToString());
      }

    }
  } // class BdeException

  [System.Runtime.InteropServices.ComVisible(true)]
  public class BdeCommunicationException : BdeException
  {
    private com.solralio.bdeimpl.CPP_BdeCommunicationException m_impl;

    /// <summary>
    /// The base constructor gets only the text and makes its own native exception from it, while
    /// this field keeps the original; BdeResultException does the same.
    /// </summary>
    internal BdeCommunicationException(com.solralio.bdeimpl.CPP_BdeCommunicationException ex) : base(ex.ToString())
    {
      m_impl = ex;
    } // ctor
  } // class BdeCommunicationException

  [System.Runtime.InteropServices.ComVisible(true)]
  public class BdeResultException : BdeException
  {
    private com.solralio.bdeimpl.CPP_BdeResultException m_impl;

    internal BdeResultException(com.solralio.bdeimpl.CPP_BdeResultException ex) : base(ex.ToString())
    {
      m_impl = ex;
    } // ctor

    public IBdeMessage GetBdeMessage()
    {
      // The new wrapper makes its own proxy in its constructor, then setImpl points it at the
      // message held by the native result exception.
      GalraVio.Adapter.BdeImpl.BdeMessage message = new GalraVio.Adapter.BdeImpl.BdeMessage();
      message.setImpl(m_impl.getBdeMessage());
      return message;
    } // GetBdeMessage
  } // class BdeResultException
} // namespace GalraVio.Adapter.Bde
