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
    }
}
