/*
 * Implements the abstract toolkit by wrapping one native CPP_Toolkit, made in the constructor, and
 * turning each factory call into a native call whose result is wrapped in the matching managed
 * type (UserSession, BdeFilter, BdeSelection). BdeToolkit.GetDefaultToolkit builds one instance
 * lazily, so every caller of it shares this native toolkit. Native exceptions are handed to
 * BdeException.reThrow.
 */
using System;
using GalraVio.Adapter.Bde;
using GalraVio.Adapter.BdeImpl;
using com.solralio.bdeimpl;

namespace GalraVio.Adapter.BdeImpl
{
    public class Toolkit : BdeToolkit
    {
        /// <summary>
        /// Native toolkit called by every factory method except CreatePublishControl; set once in
        /// the constructor.
        /// </summary>
        private CPP_Toolkit m_impl ;
        
        public Toolkit()
        {
            try{
                m_impl =  new CPP_Toolkit();
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
        }
        /// <summary>
        /// Each call returns a new wrapper; if reThrow returns rather than throwing, the caller
        /// gets null.
        /// </summary>
        public override IUserSession CreateUserSession(string sUser, string sPassword) {
            IUserSession userSession = null;
            try {
                userSession = new UserSession(m_impl.createUserSession(sUser, sPassword));
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
                userSession = null ;
            }
            return userSession;
        }
    
        public override IUserSession CreateUserSession() {
            IUserSession userSession = null;
            try {
                userSession = new UserSession(m_impl.createUserSession());
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
                userSession = null ;
            }
            return userSession;
        }
    
        public override IBdeFilter CreateBdeFilter() {
            IBdeFilter filter = null;
            try {
                // The BdeFilter keeps the native filter so that BdeManager.SetFilter can pass it
                // back through getImpl.
                filter = new BdeFilter(m_impl.createBdeFilter());
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
                filter = null ;
            }
            return filter;
        }
    
        public override IBdeSelection CreateBdeSelection() {
            IBdeSelection selection = null;
            try {
                selection = new BdeSelection(m_impl.createBdeSelection());
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
            return selection;
        }
    
        public override IPublishControl CreatePublishControl(string eventConsumer) {
            IPublishControl publishControl = null;
            try {
                // Built from the consumer name alone, without the native toolkit.
                publishControl = new PublishControl(eventConsumer);
            }catch(Exception cppException){
                BdeException.reThrow(cppException);
            }
            return publishControl;
        }
    }
}
