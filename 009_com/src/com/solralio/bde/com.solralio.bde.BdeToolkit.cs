using com.solralio.bdeimpl;
namespace com.solralio.bde
{
	/// <summary>
	/// BdeToolkit defines an abstract class which provides the transport specialization of the businesse 
	/// data entity layer. 
	/// A BdeToolkit provides also access to all enterprise portal generic services like user and 
	/// security management or event handling.
	/// </summary>
	public abstract class BdeToolkit
	{
		
		/// <summary>
		/// The default toolkit is created lazily under s_lock, so threads that call it for the
		/// first time at once share one Toolkit.
		/// </summary>
		private static BdeToolkit s_defaultToolkit = null;
		private static readonly object s_lock = new object();
		public abstract IUserSession createUserSession(string sUser, string sPassword);
		public abstract IUserSession createUserSession();
		public abstract IBdeFilter createBdeFilter();
		public abstract IBdeSelection createBdeSelection();
		public abstract IPublishControl createPublishControl(string eventConsumer);


		/// <summary>
		/// Returns the shared default toolkit, which is a Toolkit backed by the native proxy.
		/// </summary>
		public static BdeToolkit getDefaultToolkit()
		{
			lock (s_lock)
				if (s_defaultToolkit == null)
					s_defaultToolkit = new Toolkit();

			return s_defaultToolkit;
		}
	}
}
