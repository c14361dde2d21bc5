/*
 * Base exception for the adapter, carrying only a message and a finalization-suppressing Dispose
 * that subclasses hide. It also keeps six qualified exception class names, paired Boi and bus
 * variants for the base, synchronization and application kinds.
 */
using System;

namespace GalraVio.Adapter.Boi
{
    public class BoiException : Exception
    {
        /// <summary>
        /// Static and not readonly, so any member of this class could reassign these names at
        /// runtime.
        /// </summary>
        private static string sBoiException = "com.galdera.b3.boi1.BoiException";
        private static string sBusException = "com.eibus.exception.BusException";

        private static string sBoiSynchronizationException =
            "com.galdera.b3.boi1.BoiSynchronizationException";

        private static string sBusSynchronizationException =
            "com.eibus.bdf.BusSynchronizationException";

        private static string sBoiApplicationException = "com.galdera.b3.boi1.BoiApplicationException";
        private static string sBusApplicationException = "com.eibus.bdf.BusApplicationException";

        public BoiException(string exMessage)
            : base(exMessage) { }

        public void Dispose()
        {
            GC.SuppressFinalize(this);
        }
    }
}
