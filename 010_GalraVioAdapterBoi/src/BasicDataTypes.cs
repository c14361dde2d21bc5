/*
 * Defines the adapter's exception types, an audit iterator that holds a native audit reader
 * pointer, two fixed-size sequential native layouts with copy and destroy hooks, and a helper that
 * turns a DateTime into a culture-invariant UTC timestamp string. Each exception subclass adds a
 * message constructor and a Dispose that suppresses finalization. The structs take raw pointers,
 * so callers need an unsafe context and must pass valid memory of the declared size.
 */
using System;
using System.Globalization;

namespace GalraVio.Adapter.Boi
{
    #region Exceptions

    public class BoiApplicationException : BoiException
    {
        public BoiApplicationException(String exMessage)
            : base(exMessage) { }

        /// <summary>
        /// Declared with new, so this hides BoiException.Dispose and the method that runs depends
        /// on the reference's static type; both versions only suppress finalization.
        /// </summary>
        public new void Dispose()
        {
            GC.SuppressFinalize(this);
        }
    };

    public class BoiSynchronizationException : BoiException
    {
        public BoiSynchronizationException(String exMessage)
            : base(exMessage) { }

        public new void Dispose()
        {
            GC.SuppressFinalize(this);
        }
    };

    public class BoiRuntimeException : BoiException
    {
        public BoiRuntimeException(String exMessage)
            : base(exMessage) { }

        public new void Dispose()
        {
            GC.SuppressFinalize(this);
        }
    };

    #endregion

    #region IOArguments

    /// <summary>
    /// Hidden from COM even if the assembly is COM-visible, because the class exposes an unmanaged
    /// pointer field.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public class AuditIterator
    {
        #region Cplusplus

        /// <summary>
        /// Raw native pointer, so any code that touches it must be compiled with unsafe enabled.
        /// </summary>
        unsafe J_com_galdera_b3impl_audit_AFC_AuditReader* m_impl;

        #endregion

        #region Constructor and Destructor

        public void Dispose()
        {
            GC.SuppressFinalize(this);
        }

        #endregion
    };

    #endregion
}

/// <summary>
/// Size fixes the managed footprint at 116 bytes regardless of fields, so pointer arithmetic on it
/// must stay within that span.
/// </summary>
[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Size = 116)]
[Microsoft.VisualC.DebugInfoInPDB]
[Microsoft.VisualC.MiscellaneousBits(64)]
[System.Runtime.CompilerServices.NativeCppClass]
internal struct J_com_galdera_b3impl_boi1_AFC_Layout
{
    // Methods
    [System.Runtime.CompilerServices.SpecialName]
    public unsafe static void CopyConstruct(J_com_galdera_b3impl_boi1_AFC_Layout* target,
        J_com_galdera_b3impl_boi1_AFC_Layout* source)
    {
        Module1.st(target, source, 1);
    }

    [System.Runtime.CompilerServices.SpecialName]
    public unsafe static void Destruct(J_com_galdera_b3impl_boi1_AFC_Layout* value)
    {
        // Passes the address 108 bytes past the start of value, inside the 116-byte block, rather
        // than the struct's base address.
        Module1.si((J_com_galdera_b3impl_boi1_AFC_Layout*)(((long)value) + 108));
    }
}

[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Size = 28)]
[Microsoft.VisualC.DebugInfoInPDB]
[Microsoft.VisualC.MiscellaneousBits(64)]
[System.Runtime.CompilerServices.NativeCppClass]
internal struct EIBString
{
    // Methods
    [System.Runtime.CompilerServices.SpecialName]
    public static unsafe void CopyConstruct(EIBString* target, EIBString* source)
    {
        Module1.rm(target, source);
    }

    [System.Runtime.CompilerServices.SpecialName]
    public static unsafe void Destruct(EIBString* value)
    {
        Module1.rp(value);
    }
}

namespace GalraVio.Adapter.Boi
{
    internal class BasicDataTypes
    {
        /// <summary>
        /// Converts to UTC before formatting, so a local-kind value is shifted by the machine's
        /// offset, while a Utc-kind value stays unchanged.
        /// </summary>
        public static String DateTime2String(DateTime dt)
        {
            DateTimeFormatInfo dtfi = DateTimeFormatInfo.InvariantInfo;

            // The 's' pattern gives yyyy-MM-ddTHH:mm:ss with no fraction or zone suffix, and
            // invariant info keeps the separators fixed across cultures.
            return dt.ToUniversalTime().GetDateTimeFormats('s', dtfi)[0];
        }
    };
}
