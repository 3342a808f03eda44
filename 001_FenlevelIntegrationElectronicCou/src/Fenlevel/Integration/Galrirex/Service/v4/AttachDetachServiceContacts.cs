/*
 * Runs a console sample that detaches a service recipient from a case and then attaches one, both
 * through the court record client. The detach path first authenticates the filing user against the
 * filing review service and sends an identifier from that response as the password hash of the
 * court record request. The attach path sends the filing user's password directly and needs no
 * prior call. Each step builds its request object tree by hand, sets a two-minute timeout, makes
 * one call, and then closes the client, or aborts it and rethrows. Because errors are rethrown, a
 * failed detach ends the program before the attach runs.
 */
using Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord;
using System;


namespace Fenlevel.Integration.Galrirex.Service.v4
{
    public class AttachDetachServiceContacts
    {
        /// <summary>
        /// Runs the two operations in a fixed order against the same case tracking ID and recipient
        /// address, so a run that succeeds leaves the recipient attached.
        /// </summary>
        private static void Main(string[] args)
        {
            DetachServiceContact();
            AttachServiceContact();
        }

        /// <summary>
        /// Works in two phases with two separate clients: the filing review client is closed before
        /// the court record client is created. Its only output from the first phase is the
        /// authentication response.
        /// </summary>
        private static void DetachServiceContact()
        {
            // The endpoint configuration name makes ClientBase load the binding and address for
            // this client from the application configuration. A name with no matching entry fails
            // here, before any message is built.
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.FilingReviewService_4_0Client FilingReviewClient = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.FilingReviewService_4_0Client("FilingReviewService_4_0_cu");
            // These client credentials are the integration account that the binding uses. They are
            // separate from the FilingUser values that are passed with each operation.
            FilingReviewClient.ClientCredentials.UserName.UserName = "YourAgency'sIntegrationUsername";
            FilingReviewClient.ClientCredentials.UserName.Password = "YourAgency'sIntegrationPassword";

                // The FilingReview and CourtRecord namespaces each have their own FilingUser,
                // IdentificationType and person types. An object built for one client cannot be
                // passed to the other, which is why the submitter is built twice in this method.
                Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.FilingUser FilingUser = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.FilingUser();
                Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.UserAuthenticationMessageType UserAuthenticationMessage = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.UserAuthenticationMessageType();

                FilingUser.Username = "filer1@agency.example";
                FilingUser.Password = "YourFilingUserPassword";


                // The sending location ID and profile code are set to the same values in every
                // request in this file. They describe the sender and the messaging profile rather
                // than the operation.
                UserAuthenticationMessage.SendingMDELocationID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IdentificationType();
                UserAuthenticationMessage.SendingMDELocationID.IdentificationID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.@string();
                UserAuthenticationMessage.SendingMDELocationID.IdentificationID.Value = "https://efiling.example/WebServices/SampleMessageReceiverWcf/FilingAssemblyService_4_0.svc";
                UserAuthenticationMessage.SendingMDEProfileCode = "urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:WebServicesMessaging-2.0";

                // DocumentSubmitter is a choice element. Item holds the object and ItemElementName
                // tells the serializer which element to write, so the two must name the same kind,
                // here a person with EntityPerson.
                UserAuthenticationMessage.DocumentSubmitter = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.EntityType();

                Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.PersonType1 DocumentSubmitterPerson = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.PersonType1();

                UserAuthenticationMessage.DocumentSubmitter.Item = DocumentSubmitterPerson;
                UserAuthenticationMessage.DocumentSubmitter.ItemElementName = Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.ItemChoiceType.EntityPerson;

                // Sized for exactly two entries: index 0 is the requesting system user ID and
                // index 1 is the agency number. Each entry's ID and category wrappers are created
                // before their Value is assigned.
                DocumentSubmitterPerson.PersonOtherIdentification = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IdentificationType[2];

                DocumentSubmitterPerson.PersonOtherIdentification[0] = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IdentificationType();
                DocumentSubmitterPerson.PersonOtherIdentification[0].IdentificationID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.@string();
                DocumentSubmitterPerson.PersonOtherIdentification[0].IdentificationID.Value = "LastF";
                DocumentSubmitterPerson.PersonOtherIdentification[0].IdentificationCategoryText = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType();
                DocumentSubmitterPerson.PersonOtherIdentification[0].IdentificationCategoryText.Value = "Requesting System User Identification";
                DocumentSubmitterPerson.PersonOtherIdentification[1] = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.IdentificationType();
                DocumentSubmitterPerson.PersonOtherIdentification[1].IdentificationID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.@string();
                DocumentSubmitterPerson.PersonOtherIdentification[1].IdentificationID.Value = "MN009999A";
                DocumentSubmitterPerson.PersonOtherIdentification[1].IdentificationCategoryText = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.TextType();
                DocumentSubmitterPerson.PersonOtherIdentification[1].IdentificationCategoryText.Value = "Originating Agency Identification Number";
                DocumentSubmitterPerson.PersonName = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.PersonNameType();
                DocumentSubmitterPerson.PersonName.PersonGivenName = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.PersonNameTextType();
                DocumentSubmitterPerson.PersonName.PersonGivenName.Value = "FirstName";
                DocumentSubmitterPerson.PersonName.PersonSurName = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.PersonNameTextType();
                DocumentSubmitterPerson.PersonName.PersonSurName.Value = "LastName";

                // TimeSpan(0, 2, 0) means 0 hours, 2 minutes and 0 seconds, so 120 seconds. A call
                // that runs longer throws a TimeoutException, which the catch below handles by
                // aborting the client.
                FilingReviewClient.InnerChannel.OperationTimeout = new System.TimeSpan(0, 2, 0);

                // Declared outside the try so the court record request below can read it. It is
                // always assigned there, because the catch never falls through.
                Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.FilingReview.UserAuthenticationResponseMessageType UserAuthenticationResponseMessage;
                // The client is closed after the call, or aborted when the call fails.
                try
                {
                    UserAuthenticationResponseMessage = FilingReviewClient.AuthenticateUser(FilingUser, UserAuthenticationMessage);
                    // Close runs only after a successful call. On any exception the catch calls
                    // Abort instead, because closing a faulted channel can itself throw and hide
                    // the original error.
                    FilingReviewClient.Close();
                }
                catch
                {
                    FilingReviewClient.Abort();
                    throw;
                }



            // A new client instance, since the filing review client is already closed. It uses the
            // same integration credentials but a different endpoint configuration.
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.CourtRecordService_4_0Client CourtRecordClient = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.CourtRecordService_4_0Client("CourtRecordService_4_0_cu");
            CourtRecordClient.ClientCredentials.UserName.UserName = "YourAgency'sIntegrationUsername";
            CourtRecordClient.ClientCredentials.UserName.Password = "YourAgency'sIntegrationPassword";
          
                Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FilingUser CourtRecordFilingUser = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FilingUser();
                Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DetachServiceContactMessageType DetachServiceContactMessage = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.DetachServiceContactMessageType();

                CourtRecordFilingUser.Username = "filer1@agency.example";
                // Unlike the attach request, this request sends no plain password. It uses the
                // identifier returned by AuthenticateUser as the hash, so the response must carry
                // PersonOtherIdentification with an IdentificationID, or a NullReferenceException
                // ends the method before the detach is sent.
                CourtRecordFilingUser.PasswordHash = UserAuthenticationResponseMessage.PersonOtherIdentification.IdentificationID.Value;


                DetachServiceContactMessage.SendingMDELocationID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.IdentificationType();
                DetachServiceContactMessage.SendingMDELocationID.IdentificationID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.@string();
                DetachServiceContactMessage.SendingMDELocationID.IdentificationID.Value = "https://efiling.example/WebServices/SampleMessageReceiverWcf/FilingAssemblyService_4_0.svc"; //URI to the Location web service provider records for delivery.
                DetachServiceContactMessage.SendingMDEProfileCode = "urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:WebServicesMessaging-2.0";//NIEM WS Message Exchange Metadata Profile ID. - Version 2.0 is referred to in the URI

                // EntityType1 and ItemChoiceType2 are the CourtRecord counterparts of the choice
                // types used above. Item and ItemElementName again have to agree.
                DetachServiceContactMessage.DocumentSubmitter = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.EntityType1();

                Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.PersonType1 CourtRecordDocumentSubmitterPerson = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.PersonType1();

                DetachServiceContactMessage.DocumentSubmitter.Item = CourtRecordDocumentSubmitterPerson;
                // The timeout only has to be set before the call; its place among the
                // message-building lines does not matter.
                CourtRecordClient.InnerChannel.OperationTimeout = new System.TimeSpan(0, 2, 0);

                DetachServiceContactMessage.DocumentSubmitter.ItemElementName = Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ItemChoiceType2.EntityPerson;

                // Same two-entry layout as the authentication submitter, rebuilt with CourtRecord
                // types.
                CourtRecordDocumentSubmitterPerson.PersonOtherIdentification = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.IdentificationType[2];

                CourtRecordDocumentSubmitterPerson.PersonOtherIdentification[0] = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.IdentificationType();
                CourtRecordDocumentSubmitterPerson.PersonOtherIdentification[0].IdentificationID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.@string();
                CourtRecordDocumentSubmitterPerson.PersonOtherIdentification[0].IdentificationID.Value = "LastF";
                CourtRecordDocumentSubmitterPerson.PersonOtherIdentification[0].IdentificationCategoryText = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.TextType();
                CourtRecordDocumentSubmitterPerson.PersonOtherIdentification[0].IdentificationCategoryText.Value = "Requesting System User Identification";
                CourtRecordDocumentSubmitterPerson.PersonOtherIdentification[1] = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.IdentificationType();
                CourtRecordDocumentSubmitterPerson.PersonOtherIdentification[1].IdentificationID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.@string();
                CourtRecordDocumentSubmitterPerson.PersonOtherIdentification[1].IdentificationID.Value = "MN009999A";
                CourtRecordDocumentSubmitterPerson.PersonOtherIdentification[1].IdentificationCategoryText = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.TextType();
                CourtRecordDocumentSubmitterPerson.PersonOtherIdentification[1].IdentificationCategoryText.Value = "Originating Agency Identification Number";
                CourtRecordDocumentSubmitterPerson.PersonName = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.PersonNameType();
                CourtRecordDocumentSubmitterPerson.PersonName.PersonGivenName = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.PersonNameTextType();
                CourtRecordDocumentSubmitterPerson.PersonName.PersonGivenName.Value = "FirstName";
                CourtRecordDocumentSubmitterPerson.PersonName.PersonSurName = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.PersonNameTextType();
                CourtRecordDocumentSubmitterPerson.PersonName.PersonSurName.Value = "LastName";

                // The case tracking ID picks the case, and the service recipient ID picks the
                // contact to detach. The recipient is identified by an address whose category text
                // marks it as an email address.
                DetachServiceContactMessage.CaseTrackingID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.@string();
                DetachServiceContactMessage.CaseTrackingID.Value = "27-CR-18-4676";

                DetachServiceContactMessage.ServiceRecipientID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.IdentificationType();
                DetachServiceContactMessage.ServiceRecipientID.IdentificationID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.@string();
                DetachServiceContactMessage.ServiceRecipientID.IdentificationID.Value = "filer2@agency.example";
                DetachServiceContactMessage.ServiceRecipientID.IdentificationCategoryText = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.TextType();
                DetachServiceContactMessage.ServiceRecipientID.IdentificationCategoryText.Value = "Email Address";



                try
                {
                    // The public wrapper puts the filing user and message into one request object,
                    // sends it over the channel, and returns the inner response. The response is
                    // discarded here, so only an exception signals failure.
                    CourtRecordClient.DetachServiceContact(CourtRecordFilingUser, DetachServiceContactMessage);
                    CourtRecordClient.Close();
                }
                catch
                {
                    CourtRecordClient.Abort();
                    throw;
                }

         
        }

        /// <summary>
        /// Needs no authentication call: the filing user's password goes directly on the request.
        /// The submitter is an organization instead of a person.
        /// </summary>
        private static void AttachServiceContact()
        {
            Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.CourtRecordService_4_0Client CourtRecordClient = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.CourtRecordService_4_0Client("CourtRecordService_4_0_cu");
            CourtRecordClient.ClientCredentials.UserName.UserName = "YourAgency'sIntegrationUsername";
            CourtRecordClient.ClientCredentials.UserName.Password = "YourAgency'sIntegrationPassword";

                Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FilingUser CourtRecordFilingUser = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.FilingUser();
                Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.AttachServiceContactMessageType AttachServiceContactMessage = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.AttachServiceContactMessageType();

                CourtRecordFilingUser.Username = "filer1@agency.example";
                // Sets Password rather than PasswordHash, unlike the detach request.
                CourtRecordFilingUser.Password = "YourFilingUserPassword";


                AttachServiceContactMessage.SendingMDELocationID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.IdentificationType();
                AttachServiceContactMessage.SendingMDELocationID.IdentificationID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.@string();
                AttachServiceContactMessage.SendingMDELocationID.IdentificationID.Value = "https://efiling.example/WebServices/SampleMessageReceiverWcf/FilingAssemblyService_4_0.svc"; //URI to the Location web service provider records for delivery.
                AttachServiceContactMessage.SendingMDEProfileCode = "urn:oasis:names:tc:legalxml-courtfiling:schema:xsd:WebServicesMessaging-2.0";//NIEM WS Message Exchange Metadata Profile ID. - Version 2.0 is referred to in the URI

                AttachServiceContactMessage.DocumentSubmitter = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.EntityType1();

                // The organization is identified only by the agency number and a name; no person
                // data is sent.
                Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.OrganizationType1 DocumentSubmitterOrganization = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.OrganizationType1();

                AttachServiceContactMessage.DocumentSubmitter.Item = DocumentSubmitterOrganization;
                // EntityOrganization has to match the OrganizationType1 object placed in Item.
                AttachServiceContactMessage.DocumentSubmitter.ItemElementName = Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.ItemChoiceType2.EntityOrganization;

                DocumentSubmitterOrganization.OrganizationIdentification = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.IdentificationType();
                DocumentSubmitterOrganization.OrganizationIdentification.IdentificationID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.@string();
                DocumentSubmitterOrganization.OrganizationIdentification.IdentificationID.Value = "MN009999A";
                DocumentSubmitterOrganization.OrganizationIdentification.IdentificationCategoryText = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.TextType();
                DocumentSubmitterOrganization.OrganizationIdentification.IdentificationCategoryText.Value = "Originating Agency Identification Number";
                DocumentSubmitterOrganization.OrganizationName = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.TextType();
                DocumentSubmitterOrganization.OrganizationName.Value = "Organization/Agency name goes here";


                // Same case as the detach request, so within one run the recipient removed earlier
                // is attached again.
                AttachServiceContactMessage.CaseTrackingID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.@string();
                AttachServiceContactMessage.CaseTrackingID.Value = "27-CR-18-4676";

                // Unlike the detach message, this request also carries a party case association
                // code in PersonOtherIdentification, next to the recipient identification that
                // follows.
                AttachServiceContactMessage.PersonOtherIdentification = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.IdentificationType();
                AttachServiceContactMessage.PersonOtherIdentification.IdentificationID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.@string();
                AttachServiceContactMessage.PersonOtherIdentification.IdentificationID.Value = "JRD";
                AttachServiceContactMessage.PersonOtherIdentification.IdentificationCategoryText = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.TextType();
                AttachServiceContactMessage.PersonOtherIdentification.IdentificationCategoryText.Value = "Party Case Association Code";

                // The recipient is given by an email address, the same one detached earlier in the
                // run.
                AttachServiceContactMessage.ServiceRecipientID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.IdentificationType();
                AttachServiceContactMessage.ServiceRecipientID.IdentificationID = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.@string();
                AttachServiceContactMessage.ServiceRecipientID.IdentificationID.Value = "filer2@agency.example";
                AttachServiceContactMessage.ServiceRecipientID.IdentificationCategoryText = new Fenlevel.Integration.ElectronicCourtFiling.Sample.v4.CourtRecord.TextType();
                AttachServiceContactMessage.ServiceRecipientID.IdentificationCategoryText.Value = "Email Address";

                // Same 120-second limit as the other calls, set before the call is made.
                CourtRecordClient.InnerChannel.OperationTimeout = new System.TimeSpan(0, 2, 0);

                try
                {
                    // The response is discarded as in the detach call. After a successful call the
                    // client is closed; on failure it is aborted and the exception leaves Main.
                    CourtRecordClient.AttachServiceContact(CourtRecordFilingUser, AttachServiceContactMessage);
                    CourtRecordClient.Close();
                }
                catch
                {
                    CourtRecordClient.Abort();
                    throw;
                }

          
        }
    }
}
