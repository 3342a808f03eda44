/*
 * Queries the court-record service through its generated client and checks the answers against the
 * seed data that the shared CourtServiceFixture provides. Each test wraps its string inputs in the
 * generated @string type, calls with the user from AttachDetachServiceContactsTests and reduces
 * the response to plain strings for comparison. The detach-and-attach test changes the case's
 * contacts and puts the clerk back only if its earlier assertions pass, so a failure there leaves
 * the clerk detached for later tests against the same fixture.
 */
using System.Linq;
using CourtFilingService;
using Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord;
using Xunit;

namespace ElectronicCourtFiling.Tests
{
    /// <summary>
    /// The CourtRecord queries through the generated client against the stand-in and its shipped seed
    /// data: the service contacts of a case, and the service contacts, attorneys and payment accounts
    /// of the filer's firm.
    /// </summary>
    public class CourtRecordQueryTests : IClassFixture<CourtServiceFixture>
    {
        /// <summary>
        /// The detach test's first assertion requires the seed data to list Clerk among this case's
        /// contacts.
        /// </summary>
        const string CaseNumber = "27-CR-18-4676", Clerk = "clerk@court.example";

        /// <summary>
        /// xUnit creates a new class instance for each test, so each test gets its own client; the
        /// string selects an endpoint configuration.
        /// </summary>
        readonly CourtRecordService_4_0Client client = new CourtRecordService_4_0Client("CourtRecordService_4_0_cu");

        /// <summary>
        /// The response carries either the case's contacts or an error code, which ErrorCode reads.
        /// </summary>
        ServiceInformationResponseMessageType ServiceInformation(string trackingID)
        {
            return client.GetServiceInformation(AttachDetachServiceContactsTests.User(), new ServiceInformationQueryMessageType { CaseTrackingID = new @string { Value = trackingID } });
        }

        /// <summary>
        /// Select throws on a null array, so callers that may get no contacts pass an empty array
        /// instead.
        /// </summary>
        static string[] RecipientIDs(ElectronicServiceInformationType[] information)
        {
            return information.Select(i => i.ServiceRecipientID.IdentificationID.Value).ToArray();
        }

        /// <summary>The case's contacts as the stand-in holds them: a detach takes the clerk off, an attach puts it back.</summary>
        [Fact]
        public void ServiceInformationShowsADetachAndAnAttach()
        {
            IdentificationType clerk = new IdentificationType { IdentificationID = new @string { Value = Clerk } };
            // Precondition: the clerk must be attached before the detach, otherwise the later
            // DoesNotContain proves nothing.
            Assert.Contains(Clerk, RecipientIDs(ServiceInformation(CaseNumber).ElectronicServiceInformation));

            client.DetachServiceContact(AttachDetachServiceContactsTests.User(), new DetachServiceContactMessageType { CaseTrackingID = new @string { Value = CaseNumber }, ServiceRecipientID = clerk });
            ServiceInformationResponseMessageType detached = ServiceInformation(CaseNumber);
            Assert.Equal(CourtState.NoError, AttachDetachServiceContactsTests.ErrorCode(detached));
            // A case with no contacts left may answer with a null list, which is replaced with an
            // empty one.
            Assert.DoesNotContain(Clerk, RecipientIDs(detached.ElectronicServiceInformation ?? new ElectronicServiceInformationType[0]));

            // Attaching needs an other-identification as well as the recipient ID; this step also
            // restores the seed state for later tests.
            client.AttachServiceContact(AttachDetachServiceContactsTests.User(), new AttachServiceContactMessageType { CaseTrackingID = new @string { Value = CaseNumber }, ServiceRecipientID = clerk, PersonOtherIdentification = new IdentificationType { IdentificationID = new @string { Value = "CLK" } } });
            Assert.Contains(Clerk, RecipientIDs(ServiceInformation(CaseNumber).ElectronicServiceInformation));
        }

        [Fact]
        public void ServiceInformationOfAnUnknownCaseIsAnError()
        {
            ServiceInformationResponseMessageType response = ServiceInformation("27-CR-00-0000");

            Assert.Equal(CourtState.UnknownCase, AttachDetachServiceContactsTests.ErrorCode(response));
            // An error response carries no contact list at all, not an empty one.
            Assert.Null(response.ElectronicServiceInformation);
        }

        [Fact]
        public void FirmServiceContactsAreTheFilersFirms()
        {
            FirmServiceContactResponseMessageType response = client.GetFirmServiceContactInformation(AttachDetachServiceContactsTests.User(), new FirmServiceContactQueryMessageType());

            // Assert.Equal compares element by element, so the seed order of the firm's contacts
            // is checked too.
            Assert.Equal(new[] { "filer1@agency.example", "filer2@agency.example" }, RecipientIDs(response.ElectronicServiceInformation));
        }

        [Fact]
        public void FirmAttorneysComeWithNameAndBarNumber()
        {
            FirmAttorneyResponseMessageType response = client.GetFirmAttorney(AttachDetachServiceContactsTests.User(), new FirmAttorneyQueryMessageType());

            // Each attorney becomes "given surname bar-number", with the bar number taken from the
            // first other-identification.
            Assert.Equal(new[] { "Dana Reyes 0391234", "Lee Okafor 0402211" }, response.Attorney.Select(a => a.PersonName.PersonGivenName.Value + " " + a.PersonName.PersonSurName.Value + " " + a.PersonOtherIdentification[0].IdentificationID.Value));
        }

        [Fact]
        public void FirmPaymentAccountsComeWithTheirType()
        {
            FirmPaymentAccountResponseMessageType response = client.GetFirmPaymentAccount(AttachDetachServiceContactsTests.User(), new FirmPaymentAccountQueryMessageType());

            // Each account becomes its identifier followed by its category text.
            Assert.Equal(new[] { "PA-7001 Credit Card", "PA-7002 Waiver" }, response.PaymentAccount.Select(a => a.IdentificationID.Value + " " + a.IdentificationCategoryText.Value));
        }
    }
}
