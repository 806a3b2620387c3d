/*
 * Declares .NET bindings to a COM library that parses XML documents and DTDs and fetches data over
 * HTTP, together with integer constants in the WinINet flag and access-type layout. The classes
 * have no managed bodies: each extern InternalCall method is routed by the runtime to the COM
 * object created from the class's CLSID. An XMLHTTPCall object configured through its property
 * setters can be passed to ParseWeb on either the document parser or the DTD parser. Collections
 * expose an Item method as their default member and a hidden enumerator, so callers can index them
 * or use foreach.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Collections;

namespace qualaRio
{
    /// <summary>
    /// Values are the numeric flags that WinINet's HttpOpenRequest accepts, stored in an int-backed
    /// enum. Most members set one distinct bit, so a request's options are the OR of several
    /// members.
    /// </summary>
    [Guid("58A48B56-224A-4287-B409-75BCF29F4048")]
    public enum WININET_HTTPOpenRequest_Flags
    {
        /// <summary>
        /// Each value here is a single power of two, such as 0x00001000 being bit 12, so ORing
        /// members never carries into another flag's bit.
        /// </summary>
        INTERNET_FLAG_CACHE_IF_NET_FAIL = 0x00010000,
        INTERNET_FLAG_HYPERLINK = 0x00000400,
        INTERNET_FLAG_IGNORE_CERT_CN_INVALID = 0x00001000,
        INTERNET_FLAG_IGNORE_CERT_DATE_INVALID = 0x00002000,
        /// <summary>
        /// Single-bit value like the other flags: combine it with others by bitwise OR, and
        /// test membership with a mask rather than equality.
        /// </summary>
        INTERNET_FLAG_IGNORE_REDIRECT_TO_HTTP = 0x00008000,
        INTERNET_FLAG_IGNORE_REDIRECT_TO_HTTPS = 0x00004000,
        INTERNET_FLAG_KEEP_CONNECTION = 0x00400000,
        INTERNET_FLAG_NEED_FILE = 0x00000010,
        /// <summary>
        /// This is an alias with the same value 0x10 as NEED_FILE, so the two names compare equal
        /// and cannot be told apart at runtime; Enum.ToString may print either name.
        /// </summary>
        INTERNET_FLAG_MUST_CACHE_REQUEST = INTERNET_FLAG_NEED_FILE,
        INTERNET_FLAG_NO_AUTH = 0x00040000,
        INTERNET_FLAG_NO_AUTO_REDIRECT = 0x00200000,
        INTERNET_FLAG_NO_CACHE_WRITE = 0x04000000,
        /// <summary>
        /// This is an alias of NO_CACHE_WRITE (0x04000000); setting either name sets the same bit.
        /// </summary>
        INTERNET_FLAG_DONT_CACHE = INTERNET_FLAG_NO_CACHE_WRITE,
        INTERNET_FLAG_NO_COOKIES = 0x00080000,
        INTERNET_FLAG_NO_UI = 0x00000200,
        INTERNET_FLAG_PRAGMA_NOCACHE = 0x00000100,
        /// <summary>
        /// 0x80000000 exceeds int.MaxValue, so the unchecked cast wraps it to -2147483648
        /// (int.MinValue). Any combination that includes RELOAD is therefore negative as an int;
        /// for example RELOAD | NO_CACHE_WRITE is 0x84000000. Cast to uint to see the hex value.
        /// </summary>
        INTERNET_FLAG_RELOAD = unchecked((int)0x80000000),
        INTERNET_FLAG_RESYNCHRONIZE = 0x00000800,
        INTERNET_FLAG_SECURE = 0x00800000,
    }

    /// <summary>
    /// These are flags in the layout of WinINet's InternetOpen dwFlags argument, kept apart from
    /// the request flags because they apply when a session is opened.
    /// </summary>
    [Guid("8D5C153C-BF28-4896-BFE6-A6F4D1E79A0B")]
    public enum WININET_InternetOpen_Flags
    {
        INTERNET_FLAG_ASYNC = 0x10000000,
        INTERNET_FLAG_FROM_CACHE = 0x01000000,
        /// <summary>
        /// This shares 0x01000000 with INTERNET_FLAG_FROM_CACHE, so the two members are aliases and
        /// equality tests cannot distinguish them.
        /// </summary>
        INTERNET_FLAG_OFFLINE = 0x01000000,
    }

    /// <summary>
    /// Values are access-type selectors, not bit flags, so callers choose exactly one of them
    /// rather than ORing them together.
    /// </summary>
    [Guid("CDB3E749-9EFD-44FB-A7D5-8ADADC745AD3")]
    public enum WININET_InternetOpen_Types
    {
        INTERNET_OPEN_TYPE_DIRECT = 1,
        /// <summary>
        /// Because this value is 0, default(WININET_InternetOpen_Types) and any field of this type
        /// left unassigned mean PRECONFIG. No member has the value 2, so casting 2 produces an
        /// unnamed value.
        /// </summary>
        INTERNET_OPEN_TYPE_PRECONFIG = 0,
        INTERNET_OPEN_TYPE_PRECONFIG_WITH_NO_AUTOPROXY = 4,
        INTERNET_OPEN_TYPE_PROXY = 3,
    }


    /// <summary>
    /// This is the attribute collection of a parsed element. Because of ComImport and the Guid,
    /// `new` creates the COM coclass with that CLSID. ClassInterface(None) means all members come
    /// from the implemented interfaces.
    /// </summary>
    [ComImport]
    [DefaultMember("Item")]
    [Guid("77DDDEDF-69F2-4FEA-9C4D-15561CDEF1B2")]
    [ClassInterface(ClassInterfaceType.None)]
    public class XMLAttributesClass : _XMLAttributes, XMLAttributes, IEnumerable
    {
        /// <summary>
        /// The name crosses to COM as a BSTR and the matching attribute comes back as an interface
        /// pointer. Any lookup failure reported by the COM side surfaces as a COMException.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern XMLAttribute GetAttributeByName([In, MarshalAs(UnmanagedType.BStr)] string Name);

        /// <summary>
        /// This lets callers test for an attribute by name before calling GetAttributeByName on
        /// that name.
        /// </summary>
        [DispId(0x60030003)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool AttributeExists([In, MarshalAs(UnmanagedType.BStr)] string Name);

        /// <summary>
        /// DispId 0 together with DefaultMember("Item") makes this the default member, so
        /// late-bound callers can index the collection directly. From C#, call Item(i) explicitly.
        /// </summary>
        [DispId(0)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern XMLAttribute Item([In] int Index);

        /// <summary>
        /// DispId -4 is the standard new-enum id. The custom marshaler wraps the COM enumerator as
        /// an IEnumerator, which is what lets foreach walk the collection. Items arrive typed as
        /// object and must be cast to XMLAttribute.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// This represents an element node that also acts as a collection of its child nodes, offered
    /// both by position through Item and by tag name.
    /// </summary>
    [ComImport]
    [DefaultMember("Item")]
    [Guid("AA40F25D-1941-4984-BA2E-36BBF8173DEE")]
    [ClassInterface(ClassInterfaceType.None)]
    public class XMLDOMNodeClass : _XMLDOMNode, XMLDOMNode, IEnumerable
    {
        /// <summary>
        /// This looks up a child by tag name. The name is marshaled as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003000A)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern XMLDOMNode GetTagByName([In, MarshalAs(UnmanagedType.BStr)] string Name);

        [DispId(0x6003000B)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool TagExists([In, MarshalAs(UnmanagedType.BStr)] string Name);

        /// <summary>
        /// This is the default indexed member, like the attribute collection's Item. It returns a
        /// child node as an XMLDOMNode interface.
        /// </summary>
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern XMLDOMNode Item([In] int Index);

        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// This parses a DTD from one of three sources: a string, an HTTP call or a file path. Element
    /// definitions are then read back by name with GetElement. TypeLibType(2) marks the coclass as
    /// creatable.
    /// </summary>
    [ComImport]
    [Guid("2D234FE1-06E2-4BFE-B170-68404C8CE5FB")]
    [TypeLibType(2)]
    [ClassInterface(ClassInterfaceType.None)]
    public class XMLDTDClass : _XMLDTD, XMLDTD
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030001)]
        public virtual extern void ParseString([In, MarshalAs(UnmanagedType.BStr)] string Data);

        /// <summary>
        /// This takes the same XMLHTTPCall interface that XMLDOMParserClass.ParseWeb takes, so one
        /// configured call object can supply either a DTD or a document.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030002)]
        public virtual extern void ParseWeb([In, MarshalAs(UnmanagedType.Interface)] XMLHTTPCall HTTPCall);

        [DispId(0x60030003)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ParseFile([In, MarshalAs(UnmanagedType.BStr)] string PathName);

        [DispId(0x60030006)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern XMLDTDElement GetElement([In, MarshalAs(UnmanagedType.BStr)] string ElementName);
    }

    /// <summary>
    /// This collects DTD element declarations. They can be reached by position through Item, by
    /// name through GetElementByName, or through foreach.
    /// </summary>
    [ComImport]
    [Guid("B9AC4DCB-DCF2-4BE3-A9C5-C3C459D07085")]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("Item")]
    public class XMLDTDElementsClass : _XMLDTDElements, XMLDTDElements, IEnumerable
    {
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern XMLDTDElement Item([In] int Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern IEnumerator GetEnumerator();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x60030002)]
        public virtual extern XMLDTDElement GetElementByName([In, MarshalAs(UnmanagedType.BStr)] string Name);
    }

    /// <summary>
    /// This collects a DTD element's attribute declarations, as XMLDTDAttribute items, with a
    /// name-based existence test.
    /// </summary>
    [ComImport]
    [DefaultMember("Item")]
    [Guid("21B95DB4-39AD-4B36-87FF-6B4E67F7E1D8")]
    [ClassInterface(ClassInterfaceType.None)]
    public class XMLDTDAttlistClass : _XMLDTDAttlist, XMLDTDAttlist, IEnumerable
    {
        [DispId(0x60030002)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool AttributeExists([In, MarshalAs(UnmanagedType.BStr)] string Name);

        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern XMLDTDAttribute Item([In] int Index);

        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// This holds the list of permitted values for an enumerated DTD attribute. Unlike the other
    /// collections, Item returns the value itself as a string rather than an interface.
    /// </summary>
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("26EAFB62-EDEF-45F1-A3E9-D9A9FBBFA24B")]
    [DefaultMember("Item")]
    public class XMLDTDAttributeEnumClass : _XMLDTDAttributeEnum, XMLDTDAttributeEnum, IEnumerable
    {
        [DispId(0)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Item([In] int Index);

        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IEnumerator GetEnumerator();

        /// <summary>
        /// IsInList checks whether a candidate value is one of the enumerated values, without the
        /// caller iterating the list.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030003)]
        public virtual extern bool IsInList([In, MarshalAs(UnmanagedType.BStr)] string Value);
    }

    /// <summary>
    /// This collects XMLDTDSubElement items. It has no name lookup, so entries are reached only by
    /// position or by enumeration.
    /// </summary>
    [ComImport]
    [Guid("E628F0FC-AA31-4325-8473-E0C457B03E0D")]
    [DefaultMember("Item")]
    [ClassInterface(ClassInterfaceType.None)]
    public class XMLDTDSubElementsClass : _XMLDTDSubElements, XMLDTDSubElements, IEnumerable
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        public virtual extern XMLDTDSubElement Item([In] int Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// This is the main document parser. It loads XML from a file, a string or an HTTP call, then
    /// exposes the resulting top-level nodes as an indexable, enumerable collection and validates
    /// them.
    /// </summary>
    [Guid("D6C7922C-9D7B-4E96-AE14-54CCE9B62AEB")]
    [DefaultMember("Item")]
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(2)]
    public class XMLDOMParserClass : _XMLDOMParser, XMLDOMParser, IEnumerable
    {
        /// <summary>
        /// The getter and setter share DispId 0x68030000 because COM tells property get and put
        /// apart by invocation kind, not by id. SpecialName marks them as the accessor pair of a
        /// RootElement property.
        /// </summary>
        [DispId(0x68030000)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        public virtual extern string get_RootElement();

        /// <summary>
        /// The value is passed by reference, so the COM side receives a pointer to the caller's
        /// variable and could write back into it.
        /// </summary>
        [SpecialName]
        [DispId(0x68030000)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_RootElement([In][Out][MarshalAs(UnmanagedType.BStr)] ref string p0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003000B)]
        public virtual extern void Validate();

        /// <summary>
        /// Node is passed by reference, so after the call the caller's variable may refer to
        /// whatever node the COM side wrote back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003000C)]
        public virtual extern void ValidateNode([In][Out][MarshalAs(UnmanagedType.Interface)] ref XMLDOMNode Node);

        /// <summary>
        /// Here CheckWellFormed is passed by value and defaults to true when omitted, unlike in
        /// ParseString and ParseWeb below.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003000E)]
        public virtual extern void ParseFile([In][MarshalAs(UnmanagedType.BStr)] string FileName, [Optional][DefaultParameterValue(true)][In] bool CheckWellFormed);

        /// <summary>
        /// CheckWellFormed is ref, so a C# caller must supply a variable whose value the COM side
        /// may change; its declared default is true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003000F)]
        public virtual extern void ParseString([In][MarshalAs(UnmanagedType.BStr)] string Data, [In][Out][Optional][DefaultParameterValue(true)] ref bool CheckWellFormed);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030010)]
        public virtual extern void ParseWeb([In][MarshalAs(UnmanagedType.Interface)] XMLHTTPCall HTTPCall, [In][Out][Optional][DefaultParameterValue(true)] ref bool CheckWellFormed);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        public virtual extern XMLDOMNode Item([In] int Index);

        /// <summary>
        /// Enumerating yields the parsed top-level nodes as objects, which need casting to
        /// XMLDOMNode.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// This is a configurable HTTP request. Each setting is a get_/set_ accessor pair sharing one
    /// DispId, and every setter takes its value by reference.
    /// </summary>
    [Guid("F7295472-2B2A-47E8-B68F-59C60DC3ED7E")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(2)]
    public class XMLHTTPCallClass : _XMLHTTPCall, XMLHTTPCall
    {
        [DispId(0x68030029)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        public virtual extern void set_Username([In][Out][MarshalAs(UnmanagedType.BStr)] ref string p0);

        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x68030029)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_Username();

        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x68030028)]
        public virtual extern void set_Password([In][Out][MarshalAs(UnmanagedType.BStr)] ref string p0);

        [DispId(0x68030028)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_Password();

        /// <summary>
        /// HTTP_Request_Types and HTTP_Versions are enum types marshaled as integers. Their members
        /// are not declared here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x68030025)]
        [SpecialName]
        public virtual extern void set_RequestType([In][Out] ref HTTP_Request_Types p0);

        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x68030025)]
        public virtual extern HTTP_Request_Types get_RequestType();

        [DispId(0x68030024)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        public virtual extern void set_HTTPVersion([In][Out] ref HTTP_Versions p0);

        [DispId(0x68030024)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern HTTP_Versions get_HTTPVersion();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(0x68030023)]
        public virtual extern void set_DataToPost([In][Out][MarshalAs(UnmanagedType.BStr)] ref string p0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x68030023)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName]
        public virtual extern string get_DataToPost();

        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x68030021)]
        public virtual extern void set_URL([In][Out][MarshalAs(UnmanagedType.BStr)] ref string p0);

        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName]
        [DispId(0x68030021)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string get_URL();

        /// <summary>
        /// The timeout values are plain ints passed by reference. What units they use is not stated
        /// here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(0x68030020)]
        public virtual extern void set_ConnectTimeOut([In][Out] ref int p0);

        [SpecialName]
        [DispId(0x68030020)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int get_ConnectTimeOut();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(0x6803001F)]
        public virtual extern void set_ReceiveTimeOut([In][Out] ref int p0);

        [SpecialName]
        [DispId(0x6803001F)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int get_ReceiveTimeOut();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6803001E)]
        [SpecialName]
        public virtual extern void set_SendTimeOut([In][Out] ref int p0);

        [SpecialName]
        [DispId(0x6803001E)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int get_SendTimeOut();

        /// <summary>
        /// SubmitRequest takes no arguments and returns nothing, so the request can only be
        /// described through the property setters before it is called. A failing HRESULT from the
        /// COM side is raised as a COMException.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003003D)]
        public virtual extern void SubmitRequest();

        /// <summary>
        /// The proxy bypass list and the proxy name are separate string properties. Each has its
        /// own DispId, 0x68030040 and 0x6803003F respectively, shared by its getter and setter.
        /// </summary>
        [DispId(0x68030040)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_ProxyBypass([In][Out][MarshalAs(UnmanagedType.BStr)] ref string p0);

        [SpecialName]
        [DispId(0x68030040)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_ProxyBypass();

        [DispId(0x6803003F)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        public virtual extern void set_ProxyName([In][Out][MarshalAs(UnmanagedType.BStr)] ref string p0);

        [DispId(0x6803003F)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName]
        public virtual extern string get_ProxyName();
    }
}
