// Stand-in for the court's e-filing web services (FilingReview and CourtRecord, ECF 4.0): the court's
// state, seeded from SeedData.xml and changed by the calls. Not the court's system: a small working
// replacement so that the sample programs can run on this machine.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Security.Cryptography;
using System.Text;
using System.Xml.Linq;

namespace CourtFilingService
{
    /// <summary>A refusal that the reply carries as an ECF Error with this code.</summary>
    public class CourtError : Exception
    {
        public readonly string Code;

        public CourtError(string code, string message) : base(message)
        {
            Code = code;
        }
    }

    /// <summary>A contact served on a case, named by its identifier (the e-mail address).</summary>
    public class ServiceContact
    {
        public string ID;
        public string AssociationCode;
    }

    /// <summary>A court case and the contacts served on it.</summary>
    public class Case
    {
        public string TrackingID;
        public readonly List<ServiceContact> ServiceContacts = new List<ServiceContact>();
        public readonly List<Filing> Filings = new List<Filing>();
    }

    /// <summary>A document filed into a case, with its content.</summary>
    public class FiledDocument
    {
        public string ID;
        public string Description;
        public byte[] Content;
    }

    /// <summary>A filing recorded against a case: who filed it, and its documents, lead first.</summary>
    public class Filing
    {
        public string ID;
        public string Filer;
        public readonly List<FiledDocument> Documents = new List<FiledDocument>();
    }

    /// <summary>An attorney of a firm, named by its identifier (the bar number).</summary>
    public class Attorney
    {
        public string ID;
        public string GivenName;
        public string SurName;
    }

    /// <summary>A payment account of a firm and its type (a credit card, a waiver).</summary>
    public class PaymentAccount
    {
        public string ID;
        public string Type;
    }

    /// <summary>A firm with its attorneys, service contacts and payment accounts.</summary>
    public class Firm
    {
        public string Name;
        public readonly List<Attorney> Attorneys = new List<Attorney>();
        public readonly List<ServiceContact> ServiceContacts = new List<ServiceContact>();
        public readonly List<PaymentAccount> PaymentAccounts = new List<PaymentAccount>();
    }

    /// <summary>Filing users with their passwords, and cases by tracking id.</summary>
    public class CourtState
    {
        public const string NoError = "0", BadCredentials = "1", UnknownCase = "2", NotOnCase = "3", AlreadyOnCase = "4";

        public readonly Dictionary<string, string> Passwords = new Dictionary<string, string>();
        public readonly Dictionary<string, Case> Cases = new Dictionary<string, Case>();
        public const string UnknownDocument = "5";
        int filingCount;
        public const string NoFirm = "6";
        // The firm of each filing user, by user name.
        public readonly Dictionary<string, Firm> Firms = new Dictionary<string, Firm>();

        public static CourtState Load(string path)
        {
            XElement root = XElement.Load(path);
            CourtState state = new CourtState();
            foreach (XElement user in root.Elements("FilingUser"))
            {
                state.Passwords[(string)user.Attribute("Username")] = (string)user.Attribute("Password");
            }
            foreach (XElement element in root.Elements("Case"))
            {
                Case courtCase = new Case { TrackingID = (string)element.Attribute("TrackingID") };
                foreach (XElement contact in element.Elements("ServiceContact"))
                {
                    courtCase.ServiceContacts.Add(new ServiceContact { ID = (string)contact.Attribute("ID"), AssociationCode = (string)contact.Attribute("AssociationCode") });
                }
                state.Cases[courtCase.TrackingID] = courtCase;
            }
            state.LoadFirms(root);
            return state;
        }

        void LoadFirms(XElement root)
        {
            foreach (XElement element in root.Elements("Firm"))
            {
                Firm firm = new Firm { Name = (string)element.Attribute("Name") };
                firm.Attorneys.AddRange(element.Elements("Attorney").Select(a => new Attorney { ID = (string)a.Attribute("ID"), GivenName = (string)a.Attribute("GivenName"), SurName = (string)a.Attribute("SurName") }));
                firm.ServiceContacts.AddRange(element.Elements("ServiceContact").Select(c => new ServiceContact { ID = (string)c.Attribute("ID") }));
                firm.PaymentAccounts.AddRange(element.Elements("PaymentAccount").Select(a => new PaymentAccount { ID = (string)a.Attribute("ID"), Type = (string)a.Attribute("Type") }));
                foreach (XElement user in element.Elements("FilingUser"))
                {
                    Firms[(string)user.Attribute("Username")] = firm;
                }
            }
        }

        public Firm FirmOf(string username)
        {
            Firm firm;
            if (!Firms.TryGetValue(username, out firm))
            {
                throw new CourtError(NoFirm, username + " belongs to no firm");
            }
            return firm;
        }

        /// <summary>The hash that AuthenticateUser hands out and later calls send as PasswordHash.</summary>
        public static string Hash(string password)
        {
            using (SHA256 sha = SHA256.Create())
            {
                return BitConverter.ToString(sha.ComputeHash(Encoding.UTF8.GetBytes(password))).Replace("-", "");
            }
        }

        /// <summary>Refuses a user who is unknown or whose password (or its hash) does not match.</summary>
        public void CheckUser(string username, string password, string passwordHash)
        {
            string known;
            if (username == null || !Passwords.TryGetValue(username, out known) || (password != known && passwordHash != Hash(known)))
            {
                throw new CourtError(BadCredentials, "wrong user name or password for " + username);
            }
        }

        public Case FindCase(string trackingID)
        {
            Case courtCase;
            if (trackingID == null || !Cases.TryGetValue(trackingID, out courtCase))
            {
                throw new CourtError(UnknownCase, "unknown case " + trackingID);
            }
            return courtCase;
        }

        public void Detach(string trackingID, string contactID)
        {
            Case courtCase = FindCase(trackingID);
            if (courtCase.ServiceContacts.RemoveAll(c => c.ID == contactID) == 0)
            {
                throw new CourtError(NotOnCase, contactID + " is not a service contact of case " + trackingID);
            }
        }

        public void Attach(string trackingID, string contactID, string associationCode)
        {
            Case courtCase = FindCase(trackingID);
            if (courtCase.ServiceContacts.Exists(c => c.ID == contactID))
            {
                throw new CourtError(AlreadyOnCase, contactID + " is already a service contact of case " + trackingID);
            }
            courtCase.ServiceContacts.Add(new ServiceContact { ID = contactID, AssociationCode = associationCode });
        }

        /// <summary>Records a filing of these documents against the case, giving the filing and each
        /// document a new id.</summary>
        public Filing File(string trackingID, string filer, IEnumerable<FiledDocument> documents)
        {
            Case courtCase = FindCase(trackingID);
            Filing filing = new Filing { ID = "FIL" + ++filingCount, Filer = filer };
            foreach (FiledDocument document in documents)
            {
                document.ID = filing.ID + "-" + (filing.Documents.Count + 1);
                filing.Documents.Add(document);
            }
            courtCase.Filings.Add(filing);
            return filing;
        }

        public FiledDocument FindDocument(string trackingID, string documentID)
        {
            foreach (Filing filing in FindCase(trackingID).Filings)
            {
                FiledDocument document = filing.Documents.Find(d => d.ID == documentID);
                if (document != null)
                {
                    return document;
                }
            }
            throw new CourtError(UnknownDocument, "unknown document " + documentID + " in case " + trackingID);
        }
    }
}
