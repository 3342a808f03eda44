/*
 * Runs filing methods of SubsequentFiling by reflection, captures what they print to the console
 * and parses the court's receipt line from it. The tests check how many identifiers come back and
 * their form; for the single-document filing they also fetch the stored document through the
 * court-record client and compare it with the file the app settings name. One test files straight
 * into an unknown case to check that it is refused.
 */
using System;
using System.Configuration;
using System.IO;
using System.Reflection;
using System.Text.RegularExpressions;
using CourtFilingService;
using Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord;
using Fenlevel.Integration.Galrirex.Service.v4;
using Fenlevel.Integration.Galrirex.Service.v4.Helper;
using Xunit;
using FilingReview = Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview;

namespace ElectronicCourtFiling.Tests
{
    public class SubsequentFilingTests : IClassFixture<CourtServiceFixture>
    {
        /// <summary>
        /// Runs one of the program's filings and returns the identifiers of the court's receipt that
        /// it prints, the filing's first and then its documents'.
        /// </summary>
        static string[] RunFiling(string name)
        {
            // The original writer is kept so that finally restores it even when the invoked method
            // throws; otherwise later output would keep going to this StringWriter.
            TextWriter console = Console.Out;
            StringWriter output = new StringWriter();
            Console.SetOut(output);
            try
            {
                // The methods are private, static and take no arguments; an exception inside one
                // reaches the test wrapped in TargetInvocationException.
                typeof(SubsequentFiling).GetMethod(name, BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, null);
            }
            finally
            {
                Console.SetOut(console);
            }
            // The group captures the rest of the receipt line, since "." does not match a newline.
            Match receipt = Regex.Match(output.ToString(), "Filing into case " + FilingHelper.CaseNumber + " received: (.*)");
            // On failure the whole captured output becomes the assertion message.
            Assert.True(receipt.Success, output.ToString());
            // Trim drops a trailing carriage return, which "." does match; then "Filing FIL12,
            // Document FIL12-1" splits into two entries.
            return receipt.Groups[1].Value.Trim().Split(new[] { ", " }, StringSplitOptions.None);
        }

        [Fact]
        public void SingleDocumentFileOnlyFilesOneDocument()
        {
            string[] receipt = RunFiling("SingleDocumentFileOnly");

            Assert.Equal(2, receipt.Length);
            Assert.Matches("^Filing FIL[0-9]+$", receipt[0]);
            // Substring(7) strips "Filing " and leaves the filing identifier, so the document must
            // be that identifier plus "-1".
            Assert.Equal("Document " + receipt[0].Substring(7) + "-1", receipt[1]);
            // The court holds the content of the file that the settings name.
            DocumentQueryMessageType query = new DocumentQueryMessageType { CaseTrackingID = new @string { Value = FilingHelper.CaseNumber }, DocumentIdentification = new IdentificationType { IdentificationID = new @string { Value = receipt[1].Substring(9) } } };
            // receipt[1].Substring(9) strips "Document "; the expected bytes come from the file
            // path in the SingleDocumentFileOnly.Document setting.
            Assert.Equal(File.ReadAllBytes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings["SingleDocumentFileOnly.Document"])),
                new CourtRecordService_4_0Client("CourtRecordService_4_0_cu").GetDocument(query).Document.DocumentRendition[0].DocumentRenditionMetadata.DocumentAttachment[0].BinaryBase64Object);
        }

        [Fact]
        public void MultipleDocsFileAndServeFilesTheLeadAndConnectedDocuments()
        {
            string[] receipt = RunFiling("MultipleDocsFileAndServe");

            string filing = receipt[0].Substring(7);
            // One lead and two connected documents give the suffixes -1 to -3, in receipt order.
            Assert.Equal(new[] { "Filing " + filing, "Document " + filing + "-1", "Document " + filing + "-2", "Document " + filing + "-3" }, receipt);
        }

        [Fact]
        public void FilingIntoAnUnknownCaseIsRefused()
        {
            FilingReview.CoreFilingMessageType message = FilingHelper.CoreFilingMessage();
            // Only the case tracking ID changes, so the refusal can come from the unknown case
            // alone.
            message.Case.CaseTrackingID.Value = "00-XX-00-0000";
            message.FilingLeadDocument = FilingHelper.Document("Documents/Motion.txt");

            // The client is cast to the service interface so that ReviewFiling is called through
            // the contract.
            FilingReview.MessageReceiptMessageType receipt = ((FilingReview.IFilingReviewService_4_0)FilingHelper.CreateClient()).ReviewFiling(new FilingReview.ReviewFilingRequestMessage_4_0
            {
                FilingUser = new FilingReview.FilingUser { Username = "filer1@agency.example", Password = "YourFilingUserPassword" },
                CoreFilingMessage = message,
            }).MessageReceiptMessage;

            Assert.Equal(CourtState.UnknownCase, receipt.Error[0].ErrorCode.Value);
            // A refused filing gets no document identifiers at all.
            Assert.Null(receipt.DocumentIdentification);
        }
    }
}
