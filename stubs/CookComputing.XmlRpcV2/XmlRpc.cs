// Stand-in for the XML-RPC.NET library (assembly CookComputing.XmlRpcV2, namespace CookComputing.XmlRpc),
// which no registry serves. 015 declares its server calls as interfaces (RetryRpc.vb) marked with
// XmlRpcUrl and XmlRpcMethod, gets a proxy from XmlRpcProxyGen.Create and reads the reply's headers
// (the PHPSESSID cookie) from IXmlRpcProxy.ResponseHeaders. The proxy really encodes each call as an
// XML-RPC methodCall, POSTs it over HTTP with HttpWebRequest and decodes the methodResponse.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Runtime.Remoting.Messaging;
using System.Runtime.Remoting.Proxies;
using System.Text;
using System.Xml;
using System.Xml.Linq;

namespace CookComputing.XmlRpc
{
    /// <summary>The endpoint a proxy of the marked interface calls until its Url is set.</summary>
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Interface)]
    public class XmlRpcUrlAttribute : Attribute
    {
        public XmlRpcUrlAttribute(string uri) { Uri = uri; }
        public string Uri { get; }
    }

    /// <summary>The XML-RPC method name that the marked .NET method is sent as.</summary>
    [AttributeUsage(AttributeTargets.Method)]
    public class XmlRpcMethodAttribute : Attribute
    {
        public XmlRpcMethodAttribute(string method) { Method = method; }
        public string Method { get; }
    }

    /// <summary>What every generated proxy offers besides the interface's own methods.</summary>
    public interface IXmlRpcProxy
    {
        string Url { get; set; }
        bool PreAuthenticate { get; set; }
        CookieContainer CookieContainer { get; }
        WebHeaderCollection ResponseHeaders { get; }
    }

    /// <summary>A fault reply of the server, with its faultString as the message.</summary>
    public class XmlRpcFaultException : Exception
    {
        /// <summary>
        /// This stub's fault exception keeps only the faultString as its message, so the fault's
        /// faultCode is lost; XML-RPC.NET's XmlRpcFaultException also carries a FaultCode.
        /// </summary>
        public XmlRpcFaultException(string faultString) : base(faultString) { }
    }

    public static class XmlRpcProxyGen
    {
        /// <summary>A proxy that implements the interface <paramref name="itf"/> and IXmlRpcProxy.</summary>
        public static object Create(Type itf)
        {
            return new XmlRpcRealProxy(itf).GetTransparentProxy();
        }
    }

    internal sealed class XmlRpcRealProxy : RealProxy, System.Runtime.Remoting.IRemotingTypeInfo
    {
        private readonly Type _itf;
        private string _url;
        private bool _preAuthenticate;
        private readonly CookieContainer _cookies = new CookieContainer();
        private WebHeaderCollection _responseHeaders;

        public XmlRpcRealProxy(Type itf) : base(itf)
        {
            _itf = itf;
            var urlAttr = (XmlRpcUrlAttribute)Attribute.GetCustomAttribute(itf, typeof(XmlRpcUrlAttribute));
            _url = urlAttr?.Uri;
        }

        public string TypeName { get => _itf.AssemblyQualifiedName; set { } }

        public bool CanCastTo(Type fromType, object o)
        {
            return fromType.IsAssignableFrom(_itf) || fromType == typeof(IXmlRpcProxy);
        }

        public override IMessage Invoke(IMessage msg)
        {
            var call = (IMethodCallMessage)msg;
            try
            {
                return new ReturnMessage(Dispatch((MethodInfo)call.MethodBase, call.Args), null, 0, call.LogicalCallContext, call);
            }
            catch (TargetInvocationException ex) when (ex.InnerException != null)
            {
                return new ReturnMessage(ex.InnerException, call);
            }
            catch (Exception ex)
            {
                return new ReturnMessage(ex, call);
            }
        }

        private object Dispatch(MethodInfo method, object[] args)
        {
            switch (method.Name)
            {
                case "get_Url": return _url;
                case "set_Url": _url = (string)args[0]; return null;
                case "get_PreAuthenticate": return _preAuthenticate;
                case "set_PreAuthenticate": _preAuthenticate = (bool)args[0]; return null;
                case "get_CookieContainer": return _cookies;
                case "get_ResponseHeaders": return _responseHeaders;
                case "GetType": return _itf;
                case "ToString": return _itf.FullName;
                case "GetHashCode": return GetHashCode();
                case "Equals": return ReferenceEquals(args[0], GetTransparentProxy());
            }
            var rpcAttr = (XmlRpcMethodAttribute)Attribute.GetCustomAttribute(method, typeof(XmlRpcMethodAttribute));
            string methodName = rpcAttr?.Method ?? method.Name;
            return Call(methodName, args, method.ReturnType);
        }

        private object Call(string methodName, object[] args, Type returnType)
        {
            byte[] body = XmlRpcSerializer.SerializeRequest(methodName, args);
            var request = (HttpWebRequest)WebRequest.Create(_url);
            request.Method = "POST";
            request.ContentType = "text/xml";
            request.UserAgent = "XML-RPC.NET";
            request.PreAuthenticate = _preAuthenticate;
            request.CookieContainer = _cookies;
            request.ContentLength = body.Length;
            using (Stream rs = request.GetRequestStream())
                rs.Write(body, 0, body.Length);
            using (var response = (HttpWebResponse)request.GetResponse())
            {
                _responseHeaders = response.Headers;
                using (Stream s = response.GetResponseStream())
                {
                    object value = XmlRpcSerializer.DeserializeResponse(s);
                    return XmlRpcSerializer.ToType(value, returnType);
                }
            }
        }
    }

    /// <summary>The methodCall and methodResponse documents of the XML-RPC specification.</summary>
    internal static class XmlRpcSerializer
    {
        public static byte[] SerializeRequest(string methodName, object[] args)
        {
            var ms = new MemoryStream();
            var settings = new XmlWriterSettings { Encoding = new UTF8Encoding(false), Indent = false };
            using (var w = XmlWriter.Create(ms, settings))
            {
                w.WriteStartDocument();
                w.WriteStartElement("methodCall");
                w.WriteElementString("methodName", methodName);
                w.WriteStartElement("params");
                foreach (object arg in args ?? new object[0])
                {
                    w.WriteStartElement("param");
                    WriteValue(w, arg);
                    w.WriteEndElement();
                }
                w.WriteEndElement();
                w.WriteEndElement();
                w.WriteEndDocument();
            }
            return ms.ToArray();
        }

        private static void WriteValue(XmlWriter w, object v)
        {
            w.WriteStartElement("value");
            switch (v)
            {
                case null: w.WriteElementString("string", ""); break;
                case string s: w.WriteElementString("string", s); break;
                case int i: w.WriteElementString("i4", i.ToString(CultureInfo.InvariantCulture)); break;
                case bool b: w.WriteElementString("boolean", b ? "1" : "0"); break;
                case double d: w.WriteElementString("double", d.ToString("R", CultureInfo.InvariantCulture)); break;
                case DateTime dt: w.WriteElementString("dateTime.iso8601", dt.ToString("yyyyMMdd'T'HH':'mm':'ss", CultureInfo.InvariantCulture)); break;
                case byte[] bytes: w.WriteElementString("base64", Convert.ToBase64String(bytes)); break;
                case System.Collections.IDictionary dict:
                    w.WriteStartElement("struct");
                    foreach (System.Collections.DictionaryEntry e in dict)
                    {
                        w.WriteStartElement("member");
                        w.WriteElementString("name", Convert.ToString(e.Key, CultureInfo.InvariantCulture));
                        WriteValue(w, e.Value);
                        w.WriteEndElement();
                    }
                    w.WriteEndElement();
                    break;
                case System.Collections.IEnumerable list:
                    w.WriteStartElement("array");
                    w.WriteStartElement("data");
                    foreach (object item in list) WriteValue(w, item);
                    w.WriteEndElement();
                    w.WriteEndElement();
                    break;
                default: w.WriteElementString("string", Convert.ToString(v, CultureInfo.InvariantCulture)); break;
            }
            w.WriteEndElement();
        }

        public static object DeserializeResponse(Stream s)
        {
            XDocument doc = XDocument.Load(s);
            XElement root = doc.Root;
            if (root == null || root.Name.LocalName != "methodResponse")
                throw new XmlRpcFaultException("response is not an XML-RPC methodResponse");
            XElement fault = root.Element("fault");
            if (fault != null)
            {
                var f = ReadValue(fault.Element("value")) as Dictionary<string, object>;
                string text = "";
                if (f != null && f.TryGetValue("faultString", out object t)) text = Convert.ToString(t, CultureInfo.InvariantCulture);
                throw new XmlRpcFaultException(text);
            }
            XElement value = root.Element("params")?.Element("param")?.Element("value");
            return value == null ? null : ReadValue(value);
        }

        private static object ReadValue(XElement value)
        {
            XElement typed = value.Elements().FirstOrDefault();
            if (typed == null) return value.Value; // no type element: a string
            string text = typed.Value;
            switch (typed.Name.LocalName)
            {
                case "string": return text;
                case "i4":
                case "int": return int.Parse(text.Trim(), CultureInfo.InvariantCulture);
                case "i8": return long.Parse(text.Trim(), CultureInfo.InvariantCulture);
                case "boolean": return text.Trim() == "1";
                case "double": return double.Parse(text.Trim(), CultureInfo.InvariantCulture);
                case "dateTime.iso8601":
                    return DateTime.ParseExact(text.Trim(), new[] { "yyyyMMdd'T'HH':'mm':'ss", "yyyy-MM-dd'T'HH':'mm':'ss" }, CultureInfo.InvariantCulture, DateTimeStyles.None);
                case "base64": return Convert.FromBase64String(text.Trim());
                case "nil": return null;
                case "struct":
                    // A struct in the reply becomes a plain Dictionary<string, object> in this
                    // stub; XML-RPC.NET returns an XmlRpcStruct or fills the struct type that the
                    // interface method declares.
                    var d = new Dictionary<string, object>();
                    foreach (XElement m in typed.Elements("member"))
                        d[(string)m.Element("name")] = ReadValue(m.Element("value"));
                    return d;
                case "array":
                    return typed.Element("data")?.Elements("value").Select(ReadValue).ToArray() ?? new object[0];
                default: return text;
            }
        }

        public static object ToType(object value, Type t)
        {
            if (t == typeof(void)) return null;
            if (value == null || t.IsInstanceOfType(value)) return value;
            // Any value that Convert.ChangeType can turn into the declared return type is
            // accepted; for example, a string reply of "5" to a method declared as int returns 5.
            // XML-RPC.NET instead rejects a reply whose XML-RPC type does not match the declared
            // return type with a type-mismatch exception.
            return Convert.ChangeType(value, t, CultureInfo.InvariantCulture);
        }
    }
}
