/*
 * Declares managed views of a set of COM interfaces for XML parsing, DTD inspection and HTTP
 * requests, so .NET code can call an external COM server; no method has a body, and every call is
 * forwarded by the runtime to the COM object. The parsers and the DTD reader take input three
 * ways: a file path, a string, or an XMLHTTPCall object. The collection interfaces share one
 * pattern, an Item lookup by index plus a GetEnumerator whose COM enumerator the custom marshaler
 * adapts to IEnumerator, so foreach works over them. The interfaces are ComImport with no
 * InterfaceType attribute, so their declaration order fixes the method slot layout the runtime
 * calls through.
 */
namespace qualaRio {
    using System;
    using System.Runtime.InteropServices;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    
    
    /// <summary>
    /// The Guid must equal the interface ID the COM server implements, because casting a COM object
    /// to this interface queries for exactly that ID. DefaultMember("Item") matches the DispId of 0
    /// on Item, so late-bound callers can reach Item as the default member.
    /// </summary>
    [TypeLibType(((short)4304))]
    [Guid("7D86878E-A3FE-486C-9883-ECE92E22FBAB")]
    [DefaultMember("Item")]
    [ComImport()]
    public interface _XMLDOMNode : IEnumerable {
        
        /// <summary>
        /// String arguments across these interfaces are marshaled as BSTR, and a managed null
        /// string arrives as a null BSTR. The returned interface pointer is wrapped as an
        /// XMLDOMNode runtime callable wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809354)]
        XMLDOMNode GetTagByName([In(), MarshalAs(UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// A bool on a COM interface method marshals as VARIANT_BOOL by default, so no MarshalAs is
        /// needed here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809355)]
        bool TagExists([In(), MarshalAs(UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// DispId 0 is the standard COM value for a default member, which ties Item to the
        /// DefaultMember attribute on the interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        XMLDOMNode Item([In()] int Index);
        
        /// <summary>
        /// DispId -4 is the standard COM id for an enumerator. The custom marshaler wraps the
        /// server's IEnumVARIANT as an IEnumerator. The new modifier hides
        /// IEnumerable.GetEnumerator, so the slot declared here, with its marshaler, is the one
        /// foreach binds to on this interface.
        /// </summary>
        [TypeLibFunc(((short)64))]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Same collection pattern as _XMLDOMNode, with the parse, validation and root element members
    /// added.
    /// </summary>
    [TypeLibType(((short)4304))]
    [Guid("D8556EF3-182A-4E26-92B9-CA630D26C9D3")]
    [DefaultMember("Item")]
    [ComImport()]
    public interface _XMLDOMParser : IEnumerable {
        
        /// <summary>
        /// The getter and setter share one DispId, which is how COM pairs a property get and put.
        /// SpecialName marks both as accessor methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1745027072)]
        string get_RootElement();
        
        /// <summary>
        /// The value is passed by ref with In and Out, so a variable handed in can be overwritten
        /// with whatever the server writes back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027072)]
        void set_RootElement([In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string p0);
        
        /// <summary>
        /// Methods here do not use PreserveSig, so a failing HRESULT from the server surfaces as a
        /// managed exception instead of a return value. With no arguments and no result, that
        /// exception is Validate's only way to report failure.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809355)]
        void Validate();
        
        /// <summary>
        /// Because Node is ref with In and Out, the server can hand back a different node, and the
        /// caller's variable is replaced with it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809356)]
        void ValidateNode([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref XMLDOMNode Node);
        
        /// <summary>
        /// CheckWellFormed is a plain input with a C# default, so a caller who omits it passes
        /// true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809358)]
        void ParseFile([In()] [MarshalAs(UnmanagedType.BStr)] string FileName, [In()] bool CheckWellFormed=true);
        
        /// <summary>
        /// Unlike ParseFile, CheckWellFormed here is a ref marked Optional with
        /// DefaultParameterValue(true). On a ComImport interface, C# lets callers omit it, and true
        /// is then sent. When a variable is passed, the server's value is written back into it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809359)]
        void ParseString([In()] [MarshalAs(UnmanagedType.BStr)] string Data, [In()] [Out()] [Optional()] [DefaultParameterValue(true)] ref bool CheckWellFormed);
        
        /// <summary>
        /// The request source is passed as an interface pointer to an XMLHTTPCall object. The
        /// well-formedness flag uses the same optional ref form as ParseString.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809360)]
        void ParseWeb([In()] [MarshalAs(UnmanagedType.Interface)] XMLHTTPCall HTTPCall, [In()] [Out()] [Optional()] [DefaultParameterValue(true)] ref bool CheckWellFormed);
        
        /// <summary>
        /// Indexed access to the parsed nodes. Each result is an XMLDOMNode wrapper around the COM
        /// node.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        XMLDOMNode Item([In()] int Index);
        
        [TypeLibFunc(((short)64))]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Not enumerable and with no default member, unlike the collection interfaces. A DTD is loaded
    /// through one of the three parse methods, and its element definitions are then looked up by
    /// name.
    /// </summary>
    [TypeLibType(((short)4304))]
    [Guid("AF10060B-2FEA-428A-94BE-CEB104A91D97")]
    [ComImport()]
    public interface _XMLDTD {
        
        /// <summary>
        /// None of the DTD parse methods take a well-formedness flag, unlike the parser interfaces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809345)]
        void ParseString([In()] [MarshalAs(UnmanagedType.BStr)] string Data);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809346)]
        void ParseWeb([In()] [MarshalAs(UnmanagedType.Interface)] XMLHTTPCall HTTPCall);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809347)]
        void ParseFile([In()] [MarshalAs(UnmanagedType.BStr)] string PathName);
        
        /// <summary>
        /// The element name goes to the server as a BSTR, and the match comes back as an
        /// XMLDTDElement wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809350)]
        XMLDTDElement GetElement([In()] [MarshalAs(UnmanagedType.BStr)] string ElementName);
    }
    
    /// <summary>
    /// Attributes of this list can be reached by index through Item or tested by name through
    /// AttributeExists.
    /// </summary>
    [TypeLibType(((short)4304))]
    [Guid("8B22E3ED-B7B5-48F5-A4EE-B01C41DFA054")]
    [DefaultMember("Item")]
    [ComImport()]
    public interface _XMLDTDAttlist : IEnumerable {
        
        /// <summary>
        /// Returns VARIANT_BOOL marshaled to bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809346)]
        bool AttributeExists([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        XMLDTDAttribute Item([In()] int Index);
        
        [TypeLibFunc(((short)64))]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Unlike the other collections, Item returns plain strings, not wrapped COM objects.
    /// </summary>
    [TypeLibType(((short)4304))]
    [Guid("C43D811B-E6CE-467D-ABAC-18D51A6F2742")]
    [DefaultMember("Item")]
    [ComImport()]
    public interface _XMLDTDAttributeEnum : IEnumerable {
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0)]
        string Item([In()] int Index);
        
        /// <summary>
        /// GetEnumerator sits between Item and IsInList. Since declaration order is slot order,
        /// moving it would shift IsInList onto the wrong slot.
        /// </summary>
        [TypeLibFunc(((short)64))]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        
        /// <summary>
        /// Tests a single value for membership by string, without walking the enumerator.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809347)]
        bool IsInList([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
    }
    
    /// <summary>
    /// Elements can be reached by index through Item, by name through GetElementByName, or by
    /// enumeration.
    /// </summary>
    [TypeLibType(((short)4304))]
    [Guid("DFDA59EE-CAE5-43CC-9E67-CB8D54CD1319")]
    [DefaultMember("Item")]
    [ComImport()]
    public interface _XMLDTDElements : IEnumerable {
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        XMLDTDElement Item([In()] int Index);
        
        [TypeLibFunc(((short)64))]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        
        /// <summary>
        /// The name lookup is declared after GetEnumerator, and that order must be kept for the
        /// slot layout.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809346)]
        XMLDTDElement GetElementByName([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
    }
    
    /// <summary>
    /// Same index-plus-enumerator shape, yielding XMLDTDSubElement wrappers.
    /// </summary>
    [TypeLibType(((short)4304))]
    [Guid("C8A5AB1D-D083-473A-87AA-D2E7A6F96AF4")]
    [DefaultMember("Item")]
    [ComImport()]
    public interface _XMLDTDSubElements : IEnumerable {
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        XMLDTDSubElement Item([In()] int Index);
        
        [TypeLibFunc(((short)64))]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Settings are exposed as get/put pairs that share a DispId, with the put declared before the
    /// get in each pair. SubmitRequest sits among them in the slot order.
    /// </summary>
    [TypeLibType(((short)4304))]
    [Guid("C9C10987-DC96-4A21-9D63-6537DC696F85")]
    [ComImport()]
    public interface _XMLHTTPCall {
        
        /// <summary>
        /// Like every setter here, the value is passed by ref with In and Out, so the argument is a
        /// variable the server may write back into.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027113)]
        void set_Username([In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string p0);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1745027113)]
        string get_Username();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027112)]
        void set_Password([In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string p0);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1745027112)]
        string get_Password();
        
        /// <summary>
        /// The enum is passed by ref and marshals as its underlying integer value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027109)]
        void set_RequestType([In()] [Out()] ref HTTP_Request_Types p0);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027109)]
        HTTP_Request_Types get_RequestType();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027108)]
        void set_HTTPVersion([In()] [Out()] ref HTTP_Versions p0);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027108)]
        HTTP_Versions get_HTTPVersion();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027107)]
        void set_DataToPost([In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string p0);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1745027107)]
        string get_DataToPost();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027105)]
        void set_URL([In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string p0);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1745027105)]
        string get_URL();
        
        /// <summary>
        /// The three timeouts are plain ints passed by ref. Their units are defined by the server.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027104)]
        void set_ConnectTimeOut([In()] [Out()] ref int p0);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027104)]
        int get_ConnectTimeOut();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027103)]
        void set_ReceiveTimeOut([In()] [Out()] ref int p0);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027103)]
        int get_ReceiveTimeOut();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027102)]
        void set_SendTimeOut([In()] [Out()] ref int p0);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027102)]
        int get_SendTimeOut();
        
        /// <summary>
        /// SubmitRequest takes no parameters, so whatever it sends must come from state already set
        /// on the object through the setters above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809405)]
        void SubmitRequest();
        
        /// <summary>
        /// The proxy settings are declared after SubmitRequest, and their place in the slot order
        /// must be kept.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027136)]
        void set_ProxyBypass([In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string p0);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1745027136)]
        string get_ProxyBypass();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027135)]
        void set_ProxyName([In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string p0);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1745027135)]
        string get_ProxyName();
    }
    
    /// <summary>
    /// A string collection of headers that supports adding, removing by index and clearing,
    /// alongside the usual Item and enumerator.
    /// </summary>
    [TypeLibType(((short)4304))]
    [Guid("03A1AE6F-441A-4CE3-A57B-5C43AB9AD04F")]
    [DefaultMember("Item")]
    [ComImport()]
    public interface _XMLHTTPHeaders : IEnumerable {
        
        /// <summary>
        /// Add takes one header string and returns a BSTR result from the server.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809346)]
        string Add([In()] [MarshalAs(UnmanagedType.BStr)] string Header);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809347)]
        void Clear();
        
        /// <summary>
        /// Removes by index, using the same index scheme as Item, and returns a string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809348)]
        string Remove([In()] int Index);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0)]
        string Item([In()] int Index);
        
        [TypeLibFunc(((short)64))]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Exposes only parse entry points, with no Item or enumerator, unlike _XMLDOMParser.
    /// </summary>
    [TypeLibType(((short)4304))]
    [Guid("5FEBF571-4769-4712-9CEE-D09692D20FC2")]
    [ComImport()]
    public interface _XMLSAXParser {
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809355)]
        void ParseFile([In()] [MarshalAs(UnmanagedType.BStr)] string FileName, [In()] bool CheckWellFormed=true);
        
        /// <summary>
        /// CheckWellFormed is a plain input with a C# default here, whereas
        /// _XMLDOMParser.ParseString uses the optional ref form.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809356)]
        void ParseString([In()] [MarshalAs(UnmanagedType.BStr)] string Data, [In()] bool CheckWellFormed=true);
        
        /// <summary>
        /// ParseWeb keeps the optional ref form, so a variable passed for CheckWellFormed may
        /// receive the server's value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809357)]
        void ParseWeb([In()] [MarshalAs(UnmanagedType.Interface)] XMLHTTPCall HTTPCall, [In()] [Out()] [Optional()] [DefaultParameterValue(true)] ref bool CheckWellFormed);
    }
}
