/*
 * Files a motion with a connected affidavit through the filing-review client, then reads back what
 * was recorded through GetFilingList and the court-record GetDocument. FileMotion picks
 * ReviewFiling or ReviewFiling2 and returns the receipt's identifiers, the filing's first and then
 * its documents', which the other tests use as query keys. Every filing adds to the same case held
 * by the shared fixture, so the tests check containment and relative order rather than whole
 * lists.
 */
using System;
using System.IO;
using System.Linq;
using CourtFilingService;
using Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord;
using Fenlevel.Integration.Galrirex.Service.v4.Helper;
using Xunit;
using FilingReview = Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview;

namespace ElectronicCourtFiling.Tests
{
    /// <summary>
    /// The calls that read back what ReviewFiling records (GetFilingList, GetDocument), and its
    /// second form, ReviewFiling2, through the generated clients.
    /// </summary>
    public class FilingRecordTests : IClassFixture<CourtServiceFixture>
    {
        /// <summary>
        /// The same filing user is sent on every call in this class.
        /// </summary>
        static readonly FilingReview.FilingUser User = new FilingReview.FilingUser { Username = "filer1@agency.example", Password = "YourFilingUserPassword" };

        /// <summary>
        /// Each call gets a fresh client from FilingHelper.
        /// </summary>
        static FilingReview.IFilingReviewService_4_0 Client()
        {
            return FilingHelper.CreateClient();
        }

        /// <summary>Files Motion.txt with Affidavit.txt connected to it; returns the receipt's identifiers.</summary>
        static string[] FileMotion(bool secondForm)
        {
            // FilingHelper's base message supplies the case; only the documents are set here.
            FilingReview.CoreFilingMessageType message = FilingHelper.CoreFilingMessage();
            message.FilingLeadDocument = FilingHelper.Document("Documents/Motion.txt");
            message.FilingConnectedDocument = new[] { FilingHelper.Document("Documents/Affidavit.txt") };
            // Both forms take the same user and message and return the same response type, so
            // either can be checked the same way.
            FilingReview.ReviewFilingResponseMessage_4_0 response = secondForm
                ? Client().ReviewFiling2(new FilingReview.ReviewFilingRequestMessage_4_0_1 { FilingUser = User, CoreFilingMessage = message })
                : Client().ReviewFiling(new FilingReview.ReviewFilingRequestMessage_4_0 { FilingUser = User, CoreFilingMessage = message });
            // Order is kept: index 0 is the filing, 1 the lead document, 2 the connected one.
            return response.MessageReceiptMessage.DocumentIdentification.Select(i => i.IdentificationID.Value).ToArray();
        }

        static FilingReview.FilingListResponseMessageType GetFilingList(string caseNumber)
        {
            FilingReview.FilingListQueryMessageType query = new FilingReview.FilingListQueryMessageType { CaseTrackingID = new FilingReview.@string { Value = caseNumber } };
            // The outer message is unwrapped so callers can read Error and MatchingFiling
            // directly.
            return Client().GetFilingList(new FilingReview.FilingListQueryMessage_4_0 { FilingUser = User, FilingListQueryMessage = query }).FilingListResponseMessage;
        }

        static DocumentResponseMessageType GetDocument(string caseNumber, string documentID)
        {
            // Unlike the calls in CourtRecordQueryTests, this GetDocument call is made without a
            // user.
            return new CourtRecordService_4_0Client("CourtRecordService_4_0_cu").GetDocument(new DocumentQueryMessageType
            {
                CaseTrackingID = new @string { Value = caseNumber },
                DocumentIdentification = new IdentificationType { IdentificationID = new @string { Value = documentID } },
            });
        }

        [Fact]
        public void ReviewFiling2RecordsTheFilingAsReviewFilingDoes()
        {
            string[] receipt = FileMotion(true);

            // Document identifiers are the filing's with a suffix: a filing X yields X-1 for the
            // lead and X-2 for the connected document.
            Assert.Equal(new[] { receipt[0], receipt[0] + "-1", receipt[0] + "-2" }, receipt);
            // The listed filing must carry the same identifiers in the same order as the receipt.
            Assert.Contains(GetFilingList(FilingHelper.CaseNumber).MatchingFiling, f => f.DocumentIdentification.Select(i => i.IdentificationID.Value).SequenceEqual(receipt));
        }

        [Fact]
        public void GetFilingListReturnsTheFilingsOfTheCaseInOrderAndRefusesAnUnknownCase()
        {
            // Two filings in sequence; only their filing identifiers are kept.
            string first = FileMotion(false)[0], second = FileMotion(false)[0];

            string[] filings = GetFilingList(FilingHelper.CaseNumber).MatchingFiling.Select(f => f.DocumentIdentification[0].IdentificationID.Value).ToArray();
            // The lower bound 0 fails if first is missing, since IndexOf returns -1; the upper
            // bound requires first to come before second.
            Assert.InRange(Array.IndexOf(filings, first), 0, Array.IndexOf(filings, second) - 1);

            FilingReview.FilingListResponseMessageType unknown = GetFilingList("00-XX-00-0000");
            Assert.Equal(CourtState.UnknownCase, unknown.Error[0].ErrorCode.Value);
            Assert.Null(unknown.MatchingFiling);
        }

        [Fact]
        public void GetDocumentReturnsAFiledDocumentWithItsContentAndRefusesAnUnknownOne()
        {
            // Index 2 of the receipt is the connected Affidavit document.
            string connected = FileMotion(false)[2];

            DocumentType1 document = GetDocument(FilingHelper.CaseNumber, connected).Document;
            Assert.Equal("Affidavit", document.DocumentDescriptionText.Value);
            // The stored content must match, byte for byte, the file copied to the test output
            // directory.
            Assert.Equal(File.ReadAllBytes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Documents/Affidavit.txt")), document.DocumentRendition[0].DocumentRenditionMetadata.DocumentAttachment[0].BinaryBase64Object);

            // Appending "9" gives an identifier that is not among this filing's, for example X-2
            // becomes X-29.
            DocumentResponseMessageType unknown = GetDocument(FilingHelper.CaseNumber, connected + "9");
            Assert.Equal(CourtState.UnknownDocument, unknown.Error[0].ErrorCode.Value);
            Assert.Null(unknown.Document);
        }
    }
}
