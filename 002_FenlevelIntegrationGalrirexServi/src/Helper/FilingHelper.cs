/*
 * Builds and sends subsequent filings into one existing case over the filing review service. A
 * caller gets a client from CreateClient, gets a core filing message from CoreFilingMessage, adds
 * documents made by Document, and passes both client and message to ReviewFiling. ReviewFiling
 * signs the filer in first, then files with the hash that sign-in returns, so the two service
 * calls must stay in that order. The submitter, location and profile code set on the message are
 * copied into the sign-in request, so the sign-in and the filing describe the same sender.
 */
using System;
using System.IO;
using System.Linq;

using Fenlevel.Integration.Galrirex.Service.v4.ElectronicFilingService;

namespace Fenlevel.Integration.Galrirex.Service.v4.Helper
{
    /// <summary>
    /// What the subsequent filings share: the client, the core filing message into the existing
    /// case, the documents read from files, and the signed-in call that files them.
    /// </summary>
    public static class FilingHelper
    {
        /// <summary>
        /// The existing case that both filings go into.
        /// </summary>
        public const string CaseNumber = "27-CR-18-4676";

        /// <summary>
        /// A filing review client on the endpoint that App.config names, with the agency's
        /// integration credentials and a two-minute timeout per call.
        /// </summary>
        public static FilingReviewService_4_0Client CreateClient()
        {
            // The string is an endpoint configuration name, so it must match an endpoint entry in
            // the application's configuration.
            FilingReviewService_4_0Client FilingReviewClient = new FilingReviewService_4_0Client("FilingReviewService_4_0_cu");
            FilingReviewClient.ClientCredentials.UserName.UserName = "YourAgency'sIntegrationUsername";
            FilingReviewClient.ClientCredentials.UserName.Password = "YourAgency'sIntegrationPassword";
            // The timeout is set on the channel, so it applies to each call made with this client,
            // AuthenticateUser and ReviewFiling alike.
            FilingReviewClient.InnerChannel.OperationTimeout = new System.TimeSpan(0, 2, 0);
            return FilingReviewClient;
        }

        /// <summary>
        /// A core filing message into the case, with the sending location, the profile code and the
        /// submitter (the requesting user and the agency's number), as AttachDetachServiceContacts
        /// sends them; the caller adds the documents.
        /// </summary>
        public static Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CoreFilingMessageType CoreFilingMessage()
        {
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CoreFilingMessageType CoreFilingMessage = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CoreFilingMessageType();
            // A null category leaves the location identification with only an ID and no category
            // text.
            CoreFilingMessage.SendingMDELocationID = Identification("https://efiling.example/WebServices/SampleMessageReceiverWcf/FilingAssemblyService_4_0.svc", null);
            CoreFilingMessage.SendingMDEProfileCode = "urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:WebServicesMessaging-2.0";

            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.PersonType1 DocumentSubmitterPerson = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.PersonType1();
            // The submitter carries two identifications, the requesting user and the originating
            // agency number, each tagged with its category text.
            DocumentSubmitterPerson.PersonOtherIdentification = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IdentificationType[]
            {
                Identification("LastF", "Requesting System User Identification"),
                Identification("MN009999A", "Originating Agency Identification Number"),
            };
            DocumentSubmitterPerson.PersonName = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.PersonNameType();
            DocumentSubmitterPerson.PersonName.PersonGivenName = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.PersonNameTextType { Value = "FirstName" };
            DocumentSubmitterPerson.PersonName.PersonSurName = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.PersonNameTextType { Value = "LastName" };
            // The submitter is an entity whose Item holds the person.
            CoreFilingMessage.DocumentSubmitter = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.EntityType();
            CoreFilingMessage.DocumentSubmitter.Item = DocumentSubmitterPerson;
            // ItemElementName tells the XML serializer which choice element Item is written as;
            // without it the person would not be written as EntityPerson.
            CoreFilingMessage.DocumentSubmitter.ItemElementName = Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ItemChoiceType.EntityPerson;

            CoreFilingMessage.Case = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CaseType();
            // CaseTrackingID ties the filing to the existing case in CaseNumber rather than
            // opening a new one.
            CoreFilingMessage.Case.CaseTrackingID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.@string { Value = CaseNumber };
            return CoreFilingMessage;
        }

        /// <summary>
        /// A document whose content is the file at <paramref name="path"/> (relative to the
        /// program's folder, or absolute), described by the file's name.
        /// </summary>
        public static Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DocumentType1 Document(string path)
        {
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DocumentAttachmentType DocumentAttachment = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DocumentAttachmentType();
            // Path.Combine returns the second path unchanged when it is absolute, so only relative
            // paths are resolved against the program's folder. ReadAllBytes loads the whole file
            // into memory.
            DocumentAttachment.BinaryBase64Object = File.ReadAllBytes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, path));

            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DocumentRenditionType DocumentRendition = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DocumentRenditionType();
            DocumentRendition.DocumentRenditionMetadata = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DocumentRenditionMetadataType();
            // Each document gets one rendition holding one attachment with the file's bytes.
            DocumentRendition.DocumentRenditionMetadata.DocumentAttachment = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DocumentAttachmentType[] { DocumentAttachment };

            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DocumentType1 Document = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DocumentType1();
            // The description is the file name without folder or extension, so "docs/Motion.pdf"
            // is described as "Motion".
            Document.DocumentDescriptionText = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType { Value = Path.GetFileNameWithoutExtension(path) };
            Document.DocumentRendition = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.DocumentRenditionType[] { DocumentRendition };
            return Document;
        }

        /// <summary>
        /// Signs the filer in with the plain password and files the message through ReviewFiling
        /// with the hash that the sign-in returns, then prints the court's receipt: the filing's
        /// and the documents' identifiers, or the error.
        /// </summary>
        public static void ReviewFiling(FilingReviewService_4_0Client FilingReviewClient, Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.CoreFilingMessageType CoreFilingMessage)
        {
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.UserAuthenticationMessageType UserAuthenticationMessage = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.UserAuthenticationMessageType();
            // The sign-in request reuses the filing message's location, profile code and
            // submitter, so the caller only needs to fill these in once, in CoreFilingMessage.
            UserAuthenticationMessage.SendingMDELocationID = CoreFilingMessage.SendingMDELocationID;
            UserAuthenticationMessage.SendingMDEProfileCode = CoreFilingMessage.SendingMDEProfileCode;
            UserAuthenticationMessage.DocumentSubmitter = CoreFilingMessage.DocumentSubmitter;
            // The plain password is sent only in this sign-in call; the filing call below sends
            // the hash that comes back instead.
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.UserAuthenticationResponseMessageType UserAuthenticationResponseMessage = FilingReviewClient.AuthenticateUser(new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.FilingUser { Username = "filer1@agency.example", Password = "YourFilingUserPassword" }, UserAuthenticationMessage);

            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ReviewFilingRequestMessage_4_0 ReviewFilingRequestMessage = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ReviewFilingRequestMessage_4_0();
            ReviewFilingRequestMessage.FilingUser = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.FilingUser();
            // This username must be the same one signed in at the AuthenticateUser call, since the
            // hash returned there belongs to that user.
            ReviewFilingRequestMessage.FilingUser.Username = "filer1@agency.example";
            // The hash is read from the sign-in response's identification ID, which is why
            // AuthenticateUser must run before the filing request is built.
            ReviewFilingRequestMessage.FilingUser.PasswordHash = UserAuthenticationResponseMessage.PersonOtherIdentification.IdentificationID.Value;
            ReviewFilingRequestMessage.CoreFilingMessage = CoreFilingMessage;

            // The call goes through the IFilingReviewService_4_0 contract interface, which takes
            // the whole request message and returns a response that wraps the receipt.
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.MessageReceiptMessageType MessageReceiptMessage = ((Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IFilingReviewService_4_0)FilingReviewClient).ReviewFiling(ReviewFilingRequestMessage).MessageReceiptMessage;
            // A receipt without document identifications counts as refused, and only the first
            // error's text is printed. Otherwise each identification is printed as category then
            // ID, joined by commas, for example "Filing into case 27-CR-18-4676 received: "
            // followed by those pairs.
            Console.WriteLine("Filing into case " + CoreFilingMessage.Case.CaseTrackingID.Value + (MessageReceiptMessage.DocumentIdentification == null
                ? " refused: " + MessageReceiptMessage.Error[0].ErrorText.Value
                : " received: " + string.Join(", ", MessageReceiptMessage.DocumentIdentification.Select(i => i.IdentificationCategoryText.Value + " " + i.IdentificationID.Value))));
        }

        /// <summary>
        /// Builds an identification from an ID and an optional category. When category is null,
        /// IdentificationCategoryText stays unset, which is how the sending location is built.
        /// </summary>
        static Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IdentificationType Identification(string id, string category)
        {
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IdentificationType Identification = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IdentificationType();
            Identification.IdentificationID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.@string { Value = id };
            if (category != null)
            {
                Identification.IdentificationCategoryText = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType { Value = category };
            }
            return Identification;
        }
    }
}
