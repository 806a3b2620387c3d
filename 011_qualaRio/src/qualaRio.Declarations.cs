// The rest of the qualaRio interop declarations: the declarations that the other files of this part
// use and no file holds, written from those uses. A coclass interface carries the IID of its class's
// default interface (the Guid of the matching _X interface); where the files give no IID, no enum
// member or no event argument, none is made up: such an interface is dispatch-only and takes the
// runtime's IID, such an enum has no named members (its values pass through as int).
namespace qualaRio
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    // Coclass interfaces of the classes in xmlDOMParser.cs.
    [ComImport, Guid("7D86878E-A3FE-486C-9883-ECE92E22FBAB"), CoClass(typeof(XMLDOMNodeClass))]
    public interface XMLDOMNode : _XMLDOMNode { }

    [ComImport, Guid("D8556EF3-182A-4E26-92B9-CA630D26C9D3"), CoClass(typeof(XMLDOMParserClass))]
    public interface XMLDOMParser : _XMLDOMParser { }

    [ComImport, Guid("C9C10987-DC96-4A21-9D63-6537DC696F85"), CoClass(typeof(XMLHTTPCallClass))]
    public interface XMLHTTPCall : _XMLHTTPCall { }

    [ComImport, Guid("AF10060B-2FEA-428A-94BE-CEB104A91D97"), CoClass(typeof(XMLDTDClass))]
    public interface XMLDTD : _XMLDTD { }

    [ComImport, Guid("8B22E3ED-B7B5-48F5-A4EE-B01C41DFA054"), CoClass(typeof(XMLDTDAttlistClass))]
    public interface XMLDTDAttlist : _XMLDTDAttlist { }

    [ComImport, Guid("C43D811B-E6CE-467D-ABAC-18D51A6F2742"), CoClass(typeof(XMLDTDAttributeEnumClass))]
    public interface XMLDTDAttributeEnum : _XMLDTDAttributeEnum { }

    [ComImport, Guid("DFDA59EE-CAE5-43CC-9E67-CB8D54CD1319"), CoClass(typeof(XMLDTDElementsClass))]
    public interface XMLDTDElements : _XMLDTDElements { }

    [ComImport, Guid("C8A5AB1D-D083-473A-87AA-D2E7A6F96AF4"), CoClass(typeof(XMLDTDSubElementsClass))]
    public interface XMLDTDSubElements : _XMLDTDSubElements { }

    /// <summary>
    /// Default interface of XMLAttributesClass, with the members that class implements and their DispIds.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), DefaultMember("Item")]
    public interface _XMLAttributes : IEnumerable
    {
        [DispId(0x60030002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        XMLAttribute GetAttributeByName([In, MarshalAs(UnmanagedType.BStr)] string Name);

        [DispId(0x60030003)]
        bool AttributeExists([In, MarshalAs(UnmanagedType.BStr)] string Name);

        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        XMLAttribute Item([In] int Index);

        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }

    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface XMLAttributes : _XMLAttributes { }

    // Objects that the files only hand on (return or take); no file calls a member of them.
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface XMLAttribute { }

    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface XMLDTDElement { }

    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface XMLDTDAttribute { }

    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface XMLDTDSubElement { }

    // Enums that _XMLUtility.GetNodeType and the RequestType/HTTPVersion properties of XMLHTTPCall take.
    public enum XML_NodeType { }

    public enum HTTP_Request_Types { }

    public enum HTTP_Versions { }

    // Events of the SAX parser. Each event's arguments follow its name: the tag or text that it reports,
    // and for a start or empty tag its attributes (XMLAttributes, which no other member hands out).
    [ComVisible(false)]
    public delegate void __XMLSAXParser_CommentTagEventHandler([MarshalAs(UnmanagedType.BStr)] string Comment);

    [ComVisible(false)]
    public delegate void __XMLSAXParser_DocTypeTagEventHandler([MarshalAs(UnmanagedType.BStr)] string DocType);

    [ComVisible(false)]
    public delegate void __XMLSAXParser_DTDAttlistTagEventHandler([MarshalAs(UnmanagedType.BStr)] string Attlist);

    [ComVisible(false)]
    public delegate void __XMLSAXParser_DTDElementTagEventHandler([MarshalAs(UnmanagedType.BStr)] string Element);

    [ComVisible(false)]
    public delegate void __XMLSAXParser_EmptyTagEventHandler([MarshalAs(UnmanagedType.BStr)] string Name, [MarshalAs(UnmanagedType.Interface)] XMLAttributes Attributes);

    [ComVisible(false)]
    public delegate void __XMLSAXParser_EndTagEventHandler([MarshalAs(UnmanagedType.BStr)] string Name);

    [ComVisible(false)]
    public delegate void __XMLSAXParser_NamespaceDefinitionEventHandler([MarshalAs(UnmanagedType.BStr)] string Prefix, [MarshalAs(UnmanagedType.BStr)] string URI);

    [ComVisible(false)]
    public delegate void __XMLSAXParser_OtherTagEventHandler([MarshalAs(UnmanagedType.BStr)] string Data);

    [ComVisible(false)]
    public delegate void __XMLSAXParser_StartTagEventHandler([MarshalAs(UnmanagedType.BStr)] string Name, [MarshalAs(UnmanagedType.Interface)] XMLAttributes Attributes);

    [ComVisible(false)]
    public delegate void __XMLSAXParser_ValueEventHandler([MarshalAs(UnmanagedType.BStr)] string Data);

    /// <summary>
    /// The source (outgoing) dispinterface of the SAX parser; its IID is the one that
    /// __XMLSAXParser_EventProvider.Init asks the connection point container for. The files give no
    /// DispIds: they are numbered in the order of the event provider.
    /// </summary>
    [ComImport, Guid("29D74808-0406-49F4-8CA8-5A9B53A77E8E"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __XMLSAXParser
    {
        [DispId(1)] void CommentTag([MarshalAs(UnmanagedType.BStr)] string Comment);
        [DispId(2)] void DocTypeTag([MarshalAs(UnmanagedType.BStr)] string DocType);
        [DispId(3)] void DocumentEnd();
        [DispId(4)] void DocumentStart();
        [DispId(5)] void DTDAttlistTag([MarshalAs(UnmanagedType.BStr)] string Attlist);
        [DispId(6)] void DTDElementTag([MarshalAs(UnmanagedType.BStr)] string Element);
        [DispId(7)] void EmptyTag([MarshalAs(UnmanagedType.BStr)] string Name, [MarshalAs(UnmanagedType.Interface)] XMLAttributes Attributes);
        [DispId(8)] void EndTag([MarshalAs(UnmanagedType.BStr)] string Name);
        [DispId(9)] void NamespaceDefinition([MarshalAs(UnmanagedType.BStr)] string Prefix, [MarshalAs(UnmanagedType.BStr)] string URI);
        [DispId(10)] void OtherTag([MarshalAs(UnmanagedType.BStr)] string Data);
        [DispId(11)] void StartTag([MarshalAs(UnmanagedType.BStr)] string Name, [MarshalAs(UnmanagedType.Interface)] XMLAttributes Attributes);
        [DispId(12)] void Value([MarshalAs(UnmanagedType.BStr)] string Data);
    }

    /// <summary>
    /// The .NET event view of the SAX parser, which __XMLSAXParser_EventProvider implements with its
    /// add_/remove_ methods.
    /// </summary>
    [ComEventInterface(typeof(__XMLSAXParser), typeof(__XMLSAXParser_EventProvider)), ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __XMLSAXParser_Event
    {
        void add_CommentTag(__XMLSAXParser_CommentTagEventHandler handler);
        void remove_CommentTag(__XMLSAXParser_CommentTagEventHandler handler);
        void add_DocTypeTag(__XMLSAXParser_DocTypeTagEventHandler handler);
        void remove_DocTypeTag(__XMLSAXParser_DocTypeTagEventHandler handler);
        void add_DocumentEnd(__XMLSAXParser_DocumentEndEventHandler handler);
        void remove_DocumentEnd(__XMLSAXParser_DocumentEndEventHandler handler);
        void add_DocumentStart(__XMLSAXParser_DocumentStartEventHandler handler);
        void remove_DocumentStart(__XMLSAXParser_DocumentStartEventHandler handler);
        void add_DTDAttlistTag(__XMLSAXParser_DTDAttlistTagEventHandler handler);
        void remove_DTDAttlistTag(__XMLSAXParser_DTDAttlistTagEventHandler handler);
        void add_DTDElementTag(__XMLSAXParser_DTDElementTagEventHandler handler);
        void remove_DTDElementTag(__XMLSAXParser_DTDElementTagEventHandler handler);
        void add_EmptyTag(__XMLSAXParser_EmptyTagEventHandler handler);
        void remove_EmptyTag(__XMLSAXParser_EmptyTagEventHandler handler);
        void add_EndTag(__XMLSAXParser_EndTagEventHandler handler);
        void remove_EndTag(__XMLSAXParser_EndTagEventHandler handler);
        void add_NamespaceDefinition(__XMLSAXParser_NamespaceDefinitionEventHandler handler);
        void remove_NamespaceDefinition(__XMLSAXParser_NamespaceDefinitionEventHandler handler);
        void add_OtherTag(__XMLSAXParser_OtherTagEventHandler handler);
        void remove_OtherTag(__XMLSAXParser_OtherTagEventHandler handler);
        void add_StartTag(__XMLSAXParser_StartTagEventHandler handler);
        void remove_StartTag(__XMLSAXParser_StartTagEventHandler handler);
        void add_Value(__XMLSAXParser_ValueEventHandler handler);
        void remove_Value(__XMLSAXParser_ValueEventHandler handler);
    }

    /// <summary>
    /// The sink that the event provider advises on the parser's connection point: one per added
    /// handler, with its cookie and the one delegate slot that the provider set; each call from the
    /// parser goes to that delegate when it is set.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __XMLSAXParser_SinkHelper : __XMLSAXParser
    {
        public int m_dwCookie;
        public __XMLSAXParser_CommentTagEventHandler m_CommentTagDelegate;
        public __XMLSAXParser_DocTypeTagEventHandler m_DocTypeTagDelegate;
        public __XMLSAXParser_DocumentEndEventHandler m_DocumentEndDelegate;
        public __XMLSAXParser_DocumentStartEventHandler m_DocumentStartDelegate;
        public __XMLSAXParser_DTDAttlistTagEventHandler m_DTDAttlistTagDelegate;
        public __XMLSAXParser_DTDElementTagEventHandler m_DTDElementTagDelegate;
        public __XMLSAXParser_EmptyTagEventHandler m_EmptyTagDelegate;
        public __XMLSAXParser_EndTagEventHandler m_EndTagDelegate;
        public __XMLSAXParser_NamespaceDefinitionEventHandler m_NamespaceDefinitionDelegate;
        public __XMLSAXParser_OtherTagEventHandler m_OtherTagDelegate;
        public __XMLSAXParser_StartTagEventHandler m_StartTagDelegate;
        public __XMLSAXParser_ValueEventHandler m_ValueDelegate;

        public void CommentTag(string Comment) { if (m_CommentTagDelegate != null) m_CommentTagDelegate(Comment); }
        public void DocTypeTag(string DocType) { if (m_DocTypeTagDelegate != null) m_DocTypeTagDelegate(DocType); }
        public void DocumentEnd() { if (m_DocumentEndDelegate != null) m_DocumentEndDelegate(); }
        public void DocumentStart() { if (m_DocumentStartDelegate != null) m_DocumentStartDelegate(); }
        public void DTDAttlistTag(string Attlist) { if (m_DTDAttlistTagDelegate != null) m_DTDAttlistTagDelegate(Attlist); }
        public void DTDElementTag(string Element) { if (m_DTDElementTagDelegate != null) m_DTDElementTagDelegate(Element); }
        public void EmptyTag(string Name, XMLAttributes Attributes) { if (m_EmptyTagDelegate != null) m_EmptyTagDelegate(Name, Attributes); }
        public void EndTag(string Name) { if (m_EndTagDelegate != null) m_EndTagDelegate(Name); }
        public void NamespaceDefinition(string Prefix, string URI) { if (m_NamespaceDefinitionDelegate != null) m_NamespaceDefinitionDelegate(Prefix, URI); }
        public void OtherTag(string Data) { if (m_OtherTagDelegate != null) m_OtherTagDelegate(Data); }
        public void StartTag(string Name, XMLAttributes Attributes) { if (m_StartTagDelegate != null) m_StartTagDelegate(Name, Attributes); }
        public void Value(string Data) { if (m_ValueDelegate != null) m_ValueDelegate(Data); }
    }
}

namespace qualaRio
{
    using System.Runtime.InteropServices;

    internal sealed partial class __XMLSAXParser_EventProvider
    {
        /// <summary>
        /// The clean-up that Dispose runs first: unadvises every sink still registered and releases
        /// the connection point, so the parser holds no sink of this provider afterwards.
        /// </summary>
        public void Finalize()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    return;
                }
                foreach (__XMLSAXParser_SinkHelper sinkHelper in m_aEventSinkHelpers)
                {
                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                }
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
