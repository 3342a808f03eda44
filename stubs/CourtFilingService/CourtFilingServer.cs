// Stand-in for the court's e-filing web services (FilingReview and CourtRecord, ECF 4.0, SOAP 1.1 over
// HTTP). A small HttpListener program on 127.0.0.1: it reads each request by element local names and
// writes the reply that the generated clients' message contracts expect, answering from CourtState.
// It prints one line per call with what it did.
using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml.Linq;

namespace CourtFilingService
{
    /// <summary>
    /// Run takes one HTTP request at a time and hands the parsed envelope to Answer, which picks an
    /// Operation from the operations table by the local name of the Body's first element. It passes
    /// that Operation the element's first child, the FilingUser header found anywhere in the
    /// envelope, and an empty reply list. Most operations first check the user against CourtState,
    /// then read values by local name through Text and add elements to the reply. A CourtError
    /// becomes an Error with its code and an emptied reply inside a 200 answer, while any other
    /// exception, such as an unknown operation or unreadable XML, becomes a SOAP Fault with status
    /// 500. The response wrapper is the request name with its trailing 2 removed plus Response, so
    /// ECFReviewFiling2 is answered as ECFReviewFilingResponse.
    /// </summary>
    public class CourtFilingServer
    {
        static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        static readonly XNamespace Court = "http://www.courts.state.mn.us/IS/02";
        static readonly XNamespace Ecf = "urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:CommonTypes-4.0";
        static readonly XNamespace Nc = "http://niem.gov/niem/niem-core/2.0";

        /// <summary>Carries out one call: reads the message and the FilingUser header, adds the reply's
        /// elements after its Error and returns what it did; a refusal is thrown as CourtError.</summary>
        delegate string Operation(XElement message, XElement user, List<XElement> reply);

        readonly HttpListener listener = new HttpListener();
        readonly CourtState state;
        // Wrapper element of each request, with the reply's message element and the operation.
        readonly Dictionary<string, Tuple<string, Operation>> operations;

        public CourtFilingServer(int port, string seedPath)
        {
            state = CourtState.Load(seedPath);
            operations = new Dictionary<string, Tuple<string, Operation>>
            {
                { "ECFAuthenticateUser", Tuple.Create("UserAuthenticationResponseMessage", (Operation)AuthenticateUser) },
                { "ECFDetachServiceContact", Tuple.Create("DetachServiceContactResponseMessage", (Operation)DetachServiceContact) },
                { "ECFAttachServiceContact", Tuple.Create("AttachServiceContactResponseMessage", (Operation)AttachServiceContact) },
                { "ECFReviewFiling", Tuple.Create("MessageReceiptMessage", (Operation)ReviewFiling) },
                { "ECFReviewFiling2", Tuple.Create("MessageReceiptMessage", (Operation)ReviewFiling) },
                { "ECFGetFilingList", Tuple.Create("FilingListResponseMessage", (Operation)GetFilingList) },
                { "ECFGetDocument", Tuple.Create("DocumentResponseMessage", (Operation)GetDocument) },
                { "ECFGetServiceInformation", Tuple.Create("ServiceInformationResponseMessage", (Operation)GetServiceInformation) },
                { "ECFGetFirmServiceContactInformation", Tuple.Create("FirmServiceContactResponseMessage", (Operation)GetFirmServiceContactInformation) },
                { "ECFGetFirmAttorney", Tuple.Create("FirmAttorneyResponseMessage", (Operation)GetFirmAttorney) },
                { "ECFGetFirmPaymentAccount", Tuple.Create("FirmPaymentAccountResponseMessage", (Operation)GetFirmPaymentAccount) },
            };
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
        }

        static void Main(string[] args)
        {
            int port = int.Parse(ConfigurationManager.AppSettings["Port"]);
            string seedPath = args.Length > 0 ? args[0] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings["SeedData"]);
            CourtFilingServer server = new CourtFilingServer(port, seedPath);
            Console.WriteLine("Court filing service stand-in on http://127.0.0.1:" + port + "/, seeded from " + seedPath);
            server.Run();
        }

        /// <summary>Answers requests one at a time, for as long as the process runs.</summary>
        public void Run()
        {
            while (true)
            {
                HttpListenerContext context = listener.GetContext();
                XElement body;
                try
                {
                    body = Answer(XElement.Load(context.Request.InputStream));
                    context.Response.StatusCode = 200;
                }
                catch (Exception e)
                {
                    Console.WriteLine("Fault: " + e.Message);
                    body = new XElement(Soap + "Fault", new XElement("faultcode", "s:Client"), new XElement("faultstring", e.Message));
                    context.Response.StatusCode = 500;
                }
                XElement envelope = new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "s", Soap), new XElement(Soap + "Body", body));
                byte[] bytes = new UTF8Encoding(false).GetBytes(envelope.ToString(SaveOptions.DisableFormatting));
                context.Response.ContentType = "text/xml; charset=utf-8";
                context.Response.OutputStream.Write(bytes, 0, bytes.Length);
                context.Response.Close();
            }
        }

        XElement Answer(XElement envelope)
        {
            XElement request = envelope.Element(Soap + "Body").Elements().First();
            Tuple<string, Operation> operation;
            if (!operations.TryGetValue(request.Name.LocalName, out operation))
            {
                throw new NotSupportedException(request.Name.LocalName + " is not answered by this stand-in");
            }
            XElement user = envelope.Descendants().FirstOrDefault(e => e.Name.LocalName == "FilingUser");
            List<XElement> reply = new List<XElement>();
            XElement error;
            string done;
            try
            {
                done = operation.Item2(request.Elements().First(), user, reply);
                error = Error(CourtState.NoError, "No Error");
            }
            catch (CourtError e)
            {
                done = "refused: " + e.Message;
                error = Error(e.Code, e.Message);
                reply.Clear();
            }
            Console.WriteLine(request.Name.LocalName.Substring(3) + " " + done);
            // ReviewFiling2 answers with ReviewFiling's reply message.
            return new XElement(Court + (request.Name.LocalName.TrimEnd('2') + "Response"), new XElement(Court + operation.Item1, error, reply));
        }

        static XElement Error(string code, string text)
        {
            return new XElement(Ecf + "Error", new XElement(Ecf + "ErrorCode", code), new XElement(Ecf + "ErrorText", text));
        }

        /// <summary>Value of the element reached from <paramref name="element"/> by these child local names, or null.</summary>
        static string Text(XElement element, params string[] path)
        {
            foreach (string name in path)
            {
                element = element == null ? null : element.Elements().FirstOrDefault(e => e.Name.LocalName == name);
            }
            return element == null ? null : element.Value;
        }

        /// <summary>A member of the FilingUser header. The Mono client writes the header in DataContract
        /// form, naming the backing fields (usernameField); other clients name the members (Username).</summary>
        static string UserField(XElement user, string name)
        {
            return user == null ? null : user.Elements()
                .Where(e => string.Equals(e.Name.LocalName, name, StringComparison.OrdinalIgnoreCase) || string.Equals(e.Name.LocalName, name + "Field", StringComparison.OrdinalIgnoreCase))
                .Select(e => e.Value).FirstOrDefault();
        }

        void CheckUser(XElement user)
        {
            state.CheckUser(UserField(user, "Username"), UserField(user, "Password"), UserField(user, "PasswordHash"));
        }

        string Contacts(string trackingID)
        {
            return " (service contacts now: " + string.Join(", ", state.FindCase(trackingID).ServiceContacts.Select(c => c.ID)) + ")";
        }

        static XElement ElectronicServiceInformation(ServiceContact contact)
        {
            return new XElement(Court + "ElectronicServiceInformation", new XElement(Ecf + "ServiceRecipientID", new XElement(Nc + "IdentificationID", contact.ID)));
        }

        /// <summary>The firm of the filing user who calls, once the user is checked.</summary>
        Firm CallersFirm(XElement user)
        {
            CheckUser(user);
            return state.FirmOf(UserField(user, "Username"));
        }

        string GetServiceInformation(XElement message, XElement user, List<XElement> reply)
        {
            CheckUser(user);
            string trackingID = Text(message, "CaseTrackingID");
            reply.AddRange(state.FindCase(trackingID).ServiceContacts.Select(ElectronicServiceInformation));
            return "of case " + trackingID + Contacts(trackingID);
        }

        string GetFirmServiceContactInformation(XElement message, XElement user, List<XElement> reply)
        {
            Firm firm = CallersFirm(user);
            reply.AddRange(firm.ServiceContacts.Select(ElectronicServiceInformation));
            return firm.Name + ": " + string.Join(", ", firm.ServiceContacts.Select(c => c.ID));
        }

        string GetFirmAttorney(XElement message, XElement user, List<XElement> reply)
        {
            Firm firm = CallersFirm(user);
            reply.AddRange(firm.Attorneys.Select(a => new XElement(Court + "Attorney",
                new XElement(Ecf + "PersonName", new XElement(Nc + "PersonGivenName", a.GivenName), new XElement(Nc + "PersonSurName", a.SurName)),
                new XElement(Ecf + "PersonOtherIdentification", new XElement(Nc + "IdentificationID", a.ID)))));
            return firm.Name + ": " + string.Join(", ", firm.Attorneys.Select(a => a.ID));
        }

        string GetFirmPaymentAccount(XElement message, XElement user, List<XElement> reply)
        {
            Firm firm = CallersFirm(user);
            reply.AddRange(firm.PaymentAccounts.Select(a => new XElement(Court + "PaymentAccount", new XElement(Nc + "IdentificationID", a.ID), new XElement(Nc + "IdentificationCategoryText", a.Type))));
            return firm.Name + ": " + string.Join(", ", firm.PaymentAccounts.Select(a => a.ID));
        }

        string AuthenticateUser(XElement message, XElement user, List<XElement> reply)
        {
            string username = UserField(user, "Username");
            state.CheckUser(username, UserField(user, "Password"), null);
            reply.Add(new XElement(Court + "PersonOtherIdentification", new XElement(Nc + "IdentificationID", CourtState.Hash(state.Passwords[username]))));
            return username + " signed in";
        }

        string DetachServiceContact(XElement message, XElement user, List<XElement> reply)
        {
            CheckUser(user);
            string trackingID = Text(message, "CaseTrackingID"), contactID = Text(message, "ServiceRecipientID", "IdentificationID");
            state.Detach(trackingID, contactID);
            return contactID + " detached from case " + trackingID + Contacts(trackingID);
        }

        string AttachServiceContact(XElement message, XElement user, List<XElement> reply)
        {
            CheckUser(user);
            string trackingID = Text(message, "CaseTrackingID"), contactID = Text(message, "ServiceRecipientID", "IdentificationID");
            string associationCode = Text(message, "PersonOtherIdentification", "IdentificationID");
            state.Attach(trackingID, contactID, associationCode);
            return contactID + " (" + associationCode + ") attached to case " + trackingID + Contacts(trackingID);
        }

        /// <summary>Records the filing's documents against the case and, when the filing carries
        /// electronic service information, serves them on each of the case's service contacts. The
        /// receipt identifies the new filing and its documents.</summary>
        string ReviewFiling(XElement message, XElement user, List<XElement> reply)
        {
            CheckUser(user);
            string trackingID = Text(message, "Case", "CaseTrackingID");
            Filing filing = state.File(trackingID, UserField(user, "Username"), message.Elements()
                .Where(e => e.Name.LocalName == "FilingLeadDocument" || e.Name.LocalName == "FilingConnectedDocument")
                .Select(e => new FiledDocument { Description = Text(e, "DocumentDescriptionText"), Content = Convert.FromBase64String(e.Descendants().First(b => b.Name.LocalName == "BinaryBase64Object").Value) }));
            StringBuilder done = new StringBuilder(filing.ID + " by " + filing.Filer + " into case " + trackingID);
            reply.AddRange(Identifications(filing));
            foreach (FiledDocument document in filing.Documents)
            {
                done.Append("\n  document " + document.ID + " " + document.Description + " (" + document.Content.Length + " bytes): " + Excerpt(document.Content));
            }
            bool serve = message.Elements().Any(e => e.Name.LocalName == "ElectronicServiceInformation");
            foreach (ServiceContact contact in serve ? state.FindCase(trackingID).ServiceContacts : new List<ServiceContact>())
            {
                done.Append("\n  served on " + contact.ID + " (" + contact.AssociationCode + "): " + string.Join(", ", filing.Documents.Select(d => d.Description)));
            }
            return done.Append(serve ? "" : "\n  not served").ToString();
        }

        /// <summary>The identifications of a filing and then of each of its documents.</summary>
        static IEnumerable<XElement> Identifications(Filing filing)
        {
            return new[] { Tuple.Create(filing.ID, "Filing") }.Concat(filing.Documents.Select(d => Tuple.Create(d.ID, "Document")))
                .Select(i => new XElement(Nc + "DocumentIdentification", new XElement(Nc + "IdentificationID", i.Item1), new XElement(Nc + "IdentificationCategoryText", i.Item2)));
        }

        /// <summary>The filings recorded for the case, each with its identifications.</summary>
        string GetFilingList(XElement message, XElement user, List<XElement> reply)
        {
            CheckUser(user);
            string trackingID = Text(message, "CaseTrackingID");
            List<Filing> filings = state.FindCase(trackingID).Filings;
            reply.AddRange(filings.Select(f => new XElement(Ecf + "MatchingFiling", Identifications(f))));
            return "case " + trackingID + ": " + filings.Count + " filings";
        }

        /// <summary>A document filed into the case, with its content.</summary>
        string GetDocument(XElement message, XElement user, List<XElement> reply)
        {
            string trackingID = Text(message, "CaseTrackingID"), documentID = Text(message, "DocumentIdentification", "IdentificationID");
            FiledDocument document = state.FindDocument(trackingID, documentID);
            reply.Add(new XElement(Court + "Document", new XElement(Nc + "DocumentDescriptionText", document.Description),
                new XElement(Ecf + "DocumentRendition", new XElement(Ecf + "DocumentRenditionMetadata",
                    new XElement(Ecf + "DocumentAttachment", new XElement(Nc + "BinaryBase64Object", Convert.ToBase64String(document.Content)))))));
            return documentID + " of case " + trackingID + ": " + document.Description + " (" + document.Content.Length + " bytes)";
        }

        /// <summary>A document's content as one line of text, cut after 120 characters.</summary>
        static string Excerpt(byte[] content)
        {
            string text = string.Join(" ", Encoding.UTF8.GetString(content).Split((char[])null, StringSplitOptions.RemoveEmptyEntries));
            return text.Length > 120 ? text.Substring(0, 120) + "..." : text;
        }
    }
}
