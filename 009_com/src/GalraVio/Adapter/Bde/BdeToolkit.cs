using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;
using com.solralio.bdeimpl;

namespace GalraVio.Adapter.Bde
{
    /// <summary>
    /// Abstract factory for sessions, filters, selections and publish controls.
    /// </summary>
    public abstract class BdeToolkit
    {
        /// <summary>
        /// Creation is lazy, under s_lock, so concurrent first calls share one Toolkit and its
        /// native toolkit.
        /// </summary>
        private static BdeToolkit s_defaultToolkit = null;
        private static readonly object s_lock = new object();
        
        public static BdeToolkit GetDefaultToolkit()
        {
            lock (s_lock) {
                if (s_defaultToolkit == null) {
                    s_defaultToolkit = new Toolkit();
                }
            }
            return s_defaultToolkit;
        }
        
        /**
         * @param sUser   is the login name.
         * @param sPassword is the password.
         * @return the user session.
         * @throws BDEException 
         */
        public abstract IUserSession CreateUserSession(string sUser, string sPassword);
    
        /**
         * @return the user session.
         * @throws BDEException 
         */
        public abstract IUserSession CreateUserSession();
        
        /**
         * @return the BdeFilter.
         * @throws BDEException 
         */
        public abstract IBdeFilter CreateBdeFilter();
        
        /**
         * @return the BdeSelection.
         * @throws BDEException 
         */
        public abstract IBdeSelection CreateBdeSelection();

        /**
         * @param eventConsumer 
         * @return the PublishControl.
         * @throws BDEException 
         */
        public abstract IPublishControl CreatePublishControl(string eventConsumer);
    }
}
