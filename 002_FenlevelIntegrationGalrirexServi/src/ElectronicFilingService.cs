namespace Fenlevel.Integration.Galrirex.Service.v4.ElectronicFilingService
{
    /// <summary>
    /// The service reference to the court's filing service: the FilingReview contract, client and
    /// message types generated in FenlevelIntegrationElectronicCou, whose client is named here.
    /// </summary>
    public class FilingReviewService_4_0Client : Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.FilingReviewService_4_0Client
    {
        public FilingReviewService_4_0Client(string endpointConfigurationName) :
                base(endpointConfigurationName)
        {
        }
    }
}
