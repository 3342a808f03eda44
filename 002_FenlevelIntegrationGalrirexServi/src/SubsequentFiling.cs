using System.Linq;

using Fenlevel.Integration.Galrirex.Service.v4.Helper;

//// Usings from Service Reference
using Fenlevel.Integration.Galrirex.Service.v4.ElectronicFilingService;

namespace Fenlevel.Integration.Galrirex.Service.v4
{
    /// <summary>
    /// An example for a subsequent filing
    /// </summary>
    public partial class SubsequentFiling
    {
        /// <summary>
        /// Main method
        /// </summary>
        /// <param name="args">Not used arguments</param>
        private static void Main(string[] args)
        {
            SingleDocumentFileOnly();
            MultipleDocsFileAndServe();
        }

        /// <summary>
        /// Files one document into the existing case, without service: the document that
        /// App.config names under SingleDocumentFileOnly.Document.
        /// </summary>
        private static void SingleDocumentFileOnly()
        {
            FilingReviewService_4_0Client FilingReviewClient = FilingHelper.CreateClient();

            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CoreFilingMessageType CoreFilingMessage = FilingHelper.CoreFilingMessage();
            CoreFilingMessage.FilingLeadDocument = FilingHelper.Document(System.Configuration.ConfigurationManager.AppSettings["SingleDocumentFileOnly.Document"]);

            FilingHelper.ReviewFiling(FilingReviewClient, CoreFilingMessage);
        }

        /// <summary>
        /// Files a lead document and the documents connected to it into the existing case, and has
        /// the court serve them electronically on the case's service contacts. App.config names the
        /// files under MultipleDocsFileAndServe.LeadDocument and .ConnectedDocuments.
        /// </summary>
        private static void MultipleDocsFileAndServe()
        {
            FilingReviewService_4_0Client FilingReviewClient = FilingHelper.CreateClient();

            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CoreFilingMessageType CoreFilingMessage = FilingHelper.CoreFilingMessage();
            CoreFilingMessage.FilingLeadDocument = FilingHelper.Document(System.Configuration.ConfigurationManager.AppSettings["MultipleDocsFileAndServe.LeadDocument"]);
            CoreFilingMessage.FilingConnectedDocument = System.Configuration.ConfigurationManager.AppSettings["MultipleDocsFileAndServe.ConnectedDocuments"].Split(';').Select(FilingHelper.Document).ToArray();

            // Electronic service information asks the court to serve the filing on the case's
            // service contacts.
            CoreFilingMessage.ElectronicServiceInformation = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ElectronicServiceInformationType[] { new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ElectronicServiceInformationType() };

            FilingHelper.ReviewFiling(FilingReviewClient, CoreFilingMessage);
        }
    }
}
