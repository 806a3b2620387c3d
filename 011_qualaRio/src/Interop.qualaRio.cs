/*
 * Declares a COM interface that managed code calls through runtime-supplied interop stubs, with
 * strings crossing the boundary as BSTRs, plus two parameterless delegate types for document start
 * and end events. Warning 1591, missing XML documentation on public members, is suppressed for
 * these declarations.
 */
#pragma warning disable 1591

namespace qualaRio
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this Guid binds the interface to an existing COM type, and the flags mark it
    /// dual and dispatchable, so calls may go through the vtable or IDispatch; declaration order
    /// sets the vtable slots.
    /// </summary>
    [ComImport, Guid("DD8ED0A2-8BB5-4657-B262-B0964CF2ED3E"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _XMLUtility
    {
        /// <summary>
        /// Methods have no bodies because the runtime forwards each call to COM; DispId gives the
        /// identifier used for late-bound dispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020008)][return: MarshalAs(UnmanagedType.BStr)]
        string GetErrorCode([In] int ErrorNumber);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000a)][return: MarshalAs(UnmanagedType.BStr)]
        string GetHTTPError([In] short ErrorNumber);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000b)][return: MarshalAs(UnmanagedType.BStr)]
        string EncodeEscapeCodes([In, MarshalAs(UnmanagedType.BStr)] string Data);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000c)][return: MarshalAs(UnmanagedType.BStr)]
        string DecodeEscapeCodes([In, MarshalAs(UnmanagedType.BStr)] string Data);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000d)][return: MarshalAs(UnmanagedType.BStr)]
        string GetNodeType([In] XML_NodeType NodeType);
        /// <summary>
        /// With no MarshalAs, DateTime crosses as an OLE Automation DATE.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000e)]
        DateTime DecodeRFC822Date([In, MarshalAs(UnmanagedType.BStr)] string Data);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000f)][return: MarshalAs(UnmanagedType.BStr)]
        string EncodeRFC822Date([In] DateTime DateToEncode, [In, MarshalAs(UnmanagedType.BStr)] string TimeZone);
    }

    /// <summary>
    /// ComVisible(false) keeps these handler delegates from being exposed to COM.
    /// </summary>
    [ComVisible(false)]
    public delegate void __XMLSAXParser_DocumentEndEventHandler();

    [ComVisible(false)]
    public delegate void __XMLSAXParser_DocumentStartEventHandler();
}
