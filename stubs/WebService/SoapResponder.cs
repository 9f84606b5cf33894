// Stand-in for the head-office web service's SOAP endpoint: answers SOAP 1.1 document/literal (wrapped) calls over HTTP on 127.0.0.1.
using System;
using System.Data;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using System.Xml;
using System.Xml.Schema;

namespace WebService
{
    /// <summary>An error the service reports to the caller as a soap:Fault.</summary>
    public class SoapFaultException : Exception
    {
        public bool ClientFault { get; private set; }
        public SoapFaultException(string message, bool clientFault = false) : base(message) { ClientFault = clientFault; }
    }

    public class SoapResponder
    {
        const string SoapNs = "http://schemas.xmlsoap.org/soap/envelope/";
        const string ServiceNs = "http://tempuri.org/";
        const string XsiNs = "http://www.w3.org/2001/XMLSchema-instance";

        readonly HttpListener listener = new HttpListener();
        readonly HeadOffice service;

        public int Port { get; private set; }

        public SoapResponder(int port, HeadOffice service)
        {
            Port = port;
            this.service = service;
            listener.Prefixes.Add("http://127.0.0.1:" + port.ToString(CultureInfo.InvariantCulture) + "/");
        }

        public void Start()
        {
            listener.Start();
            var thread = new Thread(Loop) { IsBackground = true, Name = "SoapResponder" };
            thread.Start();
        }

        public void Stop()
        {
            try { listener.Stop(); listener.Close(); } catch (ObjectDisposedException) { }
        }

        void Loop()
        {
            while (listener.IsListening)
            {
                HttpListenerContext context;
                try { context = listener.GetContext(); }
                catch (HttpListenerException) { return; }
                catch (ObjectDisposedException) { return; }
                catch (InvalidOperationException) { return; }
                ThreadPool.QueueUserWorkItem(_ => Handle(context));
            }
        }

        void Handle(HttpListenerContext context)
        {
            try
            {
                if (context.Request.HttpMethod != "POST")
                {
                    // A plain GET (the program's IsURLValid) gets the service page.
                    Send(context.Response, 200, "text/html; charset=utf-8",
                        Encoding.UTF8.GetBytes("<html><body><h1>Head-office web service</h1><p>SOAP 1.1 operations: " +
                            string.Join(", ", HeadOffice.Operations) + "</p></body></html>"));
                    return;
                }
                try
                {
                    var request = new XmlDocument();
                    request.Load(context.Request.InputStream);
                    Send(context.Response, 200, "text/xml; charset=utf-8", Answer(request));
                }
                catch (SoapFaultException ex)
                {
                    Send(context.Response, 500, "text/xml; charset=utf-8", Fault(ex.ClientFault ? "soap:Client" : "soap:Server", ex.Message));
                }
                catch (XmlException ex)
                {
                    Send(context.Response, 500, "text/xml; charset=utf-8", Fault("soap:Client", ex.Message));
                }
                catch (Exception ex)
                {
                    Console.Error.WriteLine(ex.GetType().Name + ": " + ex.Message);
                    Send(context.Response, 500, "text/xml; charset=utf-8", Fault("soap:Server", ex.Message));
                }
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine(ex);
            }
        }

        static void Send(HttpListenerResponse response, int status, string contentType, byte[] body)
        {
            response.StatusCode = status;
            response.ContentType = contentType;
            response.ContentLength64 = body.Length;
            response.OutputStream.Write(body, 0, body.Length);
            response.OutputStream.Close();
        }

        /// <summary>Runs the operation named by the body's first element and writes its wrapped response.</summary>
        byte[] Answer(XmlDocument request)
        {
            var ns = new XmlNamespaceManager(request.NameTable);
            ns.AddNamespace("soap", SoapNs);
            // The operation is chosen by the local name of the body's first element, and the
            // SOAPAction HTTP header is never read. ASP.NET ASMX services, by default, route a
            // call by its SOAPAction header instead.
            var call = request.SelectSingleNode("/soap:Envelope/soap:Body/*", ns) as XmlElement;
            if (call == null) throw new SoapFaultException("The request holds no SOAP body.", true);
            string op = call.LocalName;
            Console.WriteLine(op);
            if (call.NamespaceURI != ServiceNs || !HeadOffice.Operations.Contains(op))
                throw new SoapFaultException("Server did not recognize the value of HTTP Header SOAPAction: " + ServiceNs + op + ".", true);

            return Envelope(op, w =>
            {
                switch (op)
                {
                    case "GetDateForDevice":
                        w.WriteElementString("GetDateForDeviceResult", ServiceNs, service.GetDateForDevice());
                        break;
                    case "GetDataSet":
                        WriteDataSet(w, "GetDataSetResult", service.GetDataSet(Text(call, "strQry"), Text(call, "strPassword")));
                        break;
                    case "ExecuteScalar":
                        WriteString(w, "ExecuteScalarResult", service.ExecuteScalar(Text(call, "strQry"), Text(call, "strPassword")));
                        break;
                    case "ExecuteNonquery":
                        WriteBoolean(w, "ExecuteNonqueryResult", service.ExecuteNonquery(Text(call, "strQry"), Text(call, "strPassword")));
                        break;
                    case "TransactionsTransfer":
                        w.WriteElementString("TransactionsTransferResult", ServiceNs,
                            XmlConvert.ToString(service.TransactionsTransfer(ReadDataSet(call, "ds"), Text(call, "strPassword"))));
                        break;
                    default: // HQUpload*: the flag, then the ByRef err
                        string err = Text(call, "err");
                        bool ok = service.HQUpload(op, Text(call, "strPassword"), ReadDataSet(call, "ds"), ref err);
                        WriteBoolean(w, op + "Result", ok);
                        WriteString(w, "err", err);
                        break;
                }
            });
        }

        static XmlElement Child(XmlElement call, string name)
        {
            return call.ChildNodes.OfType<XmlElement>().FirstOrDefault(e => e.LocalName == name);
        }

        static bool IsNil(XmlElement e)
        {
            string nil = e.GetAttribute("nil", XsiNs);
            return nil == "true" || nil == "1";
        }

        static string Text(XmlElement call, string name)
        {
            var e = Child(call, name);
            return e == null || IsNil(e) ? null : e.InnerText;
        }

        /// <summary>A DataSet parameter arrives as the XmlSerializer writes it: an inline xs:schema, then a diffgram.</summary>
        static DataSet ReadDataSet(XmlElement call, string name)
        {
            var e = Child(call, name);
            if (e == null || IsNil(e)) return null;
            var ds = new DataSet();
            var schema = e.ChildNodes.OfType<XmlElement>().FirstOrDefault(x => x.LocalName == "schema" && x.NamespaceURI == XmlSchema.Namespace);
            if (schema != null) ds.ReadXmlSchema(new XmlNodeReader(schema));
            var diffgram = e.ChildNodes.OfType<XmlElement>().FirstOrDefault(x => x.LocalName == "diffgram");
            if (diffgram != null) ds.ReadXml(new XmlNodeReader(diffgram), XmlReadMode.DiffGram);
            return ds;
        }

        static void WriteDataSet(XmlWriter w, string element, DataSet ds)
        {
            w.WriteStartElement(element, ServiceNs);
            if (ds != null)
            {
                // the schema is written apart (it is saved as a document) and declares xmlns="" itself;
                // the diffgram goes through this writer, so its rows leave the service namespace
                w.WriteRaw(Fragment(x => ds.WriteXmlSchema(x)));
                ds.WriteXml(w, XmlWriteMode.DiffGram);
            }
            else
            {
                w.WriteAttributeString("xsi", "nil", XsiNs, "true");
            }
            w.WriteEndElement();
        }

        static string Fragment(Action<XmlWriter> write)
        {
            var sb = new StringBuilder();
            using (var x = XmlWriter.Create(sb, new XmlWriterSettings { OmitXmlDeclaration = true, ConformanceLevel = ConformanceLevel.Auto }))
                write(x);
            return sb.ToString();
        }

        static void WriteString(XmlWriter w, string element, string value)
        {
            // a Nothing string is left out, as the generated serializer does for a non-nullable element
            if (value != null) w.WriteElementString(element, ServiceNs, value);
        }

        static void WriteBoolean(XmlWriter w, string element, bool value)
        {
            w.WriteElementString(element, ServiceNs, XmlConvert.ToString(value));
        }

        static byte[] Envelope(string op, Action<XmlWriter> writeResult)
        {
            return Document(w =>
            {
                w.WriteStartElement(op + "Response", ServiceNs);
                writeResult(w);
                w.WriteEndElement();
            });
        }

        static byte[] Fault(string code, string message)
        {
            return Document(w =>
            {
                w.WriteStartElement("soap", "Fault", SoapNs);
                w.WriteElementString("faultcode", "", code);
                w.WriteElementString("faultstring", "", message);
                w.WriteStartElement("detail", "");
                w.WriteEndElement();
                w.WriteEndElement();
            });
        }

        static byte[] Document(Action<XmlWriter> writeBody)
        {
            var ms = new MemoryStream();
            using (var w = XmlWriter.Create(ms, new XmlWriterSettings { Encoding = new UTF8Encoding(false) }))
            {
                w.WriteStartDocument();
                w.WriteStartElement("soap", "Envelope", SoapNs);
                w.WriteAttributeString("xmlns", "xsi", null, XsiNs);
                w.WriteAttributeString("xmlns", "xsd", null, "http://www.w3.org/2001/XMLSchema");
                w.WriteStartElement("soap", "Body", SoapNs);
                writeBody(w);
                w.WriteEndElement();
                w.WriteEndElement();
                w.WriteEndDocument();
            }
            return ms.ToArray();
        }
    }
}
