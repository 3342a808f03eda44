using System;
using System.IO;
using System.Net.Sockets;
using System.Reflection;
using System.Threading;
using CourtFilingService;
using Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord;
using Fenlevel.Integration.Galrirex.Service.v4;
using Xunit;
using FilingReview = Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview;

namespace ElectronicCourtFiling.Tests
{
    /// <summary>
    /// Starts the court service stand-in in this process, with its shipped seed data, on the port that
    /// the program's endpoints name, unless a stand-in is already listening there.
    /// Static, so that test classes starting side by side check and start it once.
    /// </summary>
    public class CourtServiceFixture
    {
        static CourtServiceFixture()
        {
            int port = new CourtRecordService_4_0Client("CourtRecordService_4_0_cu").Endpoint.Address.Uri.Port;
            try
            {
                using (new TcpClient("127.0.0.1", port))
                {
                }
            }
            catch (SocketException)
            {
                CourtFilingServer server = new CourtFilingServer(port, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SeedData.xml"));
                new Thread(server.Run) { IsBackground = true }.Start();
            }
        }
    }

    public class AttachDetachServiceContactsTests : IClassFixture<CourtServiceFixture>
    {
        const string Filer = "filer1@agency.example", Password = "YourFilingUserPassword";
        const string CaseNumber = "27-CR-18-4676", Contact = "filer2@agency.example";

        static void RunStep(string name)
        {
            typeof(AttachDetachServiceContacts).GetMethod(name, BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, null);
        }

        internal static string ErrorCode(QueryResponseMessageType response)
        {
            return response.Error[0].ErrorCode.Value;
        }

        internal static FilingUser User()
        {
            return new FilingUser { Username = Filer, Password = Password };
        }

        static IdentificationType Recipient()
        {
            return new IdentificationType { IdentificationID = new @string { Value = Contact } };
        }

        /// <summary>
        /// Main's two steps in its order. After each, the same request of the same kind shows where the
        /// contact stands: a second detach is refused because it is off the case, a second attach
        /// because it is on it again. Neither refused call changes the stand-in's state.
        /// </summary>
        [Fact]
        public void ProgramDetachesTheContactAndAttachesItAgain()
        {
            CourtRecordService_4_0Client client = new CourtRecordService_4_0Client("CourtRecordService_4_0_cu");

            RunStep("DetachServiceContact");
            Assert.Equal(CourtState.NotOnCase, ErrorCode(client.DetachServiceContact(User(), new DetachServiceContactMessageType { CaseTrackingID = new @string { Value = CaseNumber }, ServiceRecipientID = Recipient() })));

            RunStep("AttachServiceContact");
            Assert.Equal(CourtState.AlreadyOnCase, ErrorCode(client.AttachServiceContact(User(), new AttachServiceContactMessageType { CaseTrackingID = new @string { Value = CaseNumber }, ServiceRecipientID = Recipient() })));
        }

        [Fact]
        public void SignInWithAWrongPasswordIsRefused()
        {
            FilingReview.FilingReviewService_4_0Client client = new FilingReview.FilingReviewService_4_0Client("FilingReviewService_4_0_cu");

            FilingReview.UserAuthenticationResponseMessageType response = client.AuthenticateUser(new FilingReview.FilingUser { Username = Filer, Password = "not" + Password }, new FilingReview.UserAuthenticationMessageType());

            Assert.Equal(CourtState.BadCredentials, response.Error[0].ErrorCode.Value);
            Assert.Null(response.PersonOtherIdentification);
        }
    }
}
