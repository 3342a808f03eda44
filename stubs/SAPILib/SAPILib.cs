// Plain stand-in for the CoSign signing device's COM library (SAPILib): only the calls that
// FileUpdate.StampPdf makes. No device is reached and no file is changed; each call returns 0
// once its arguments are present, else a non-zero error code. The SAPI_ENUM_* enums are
// declared in the utility library itself, so enum arguments arrive here as plain integers.
using System.IO;

namespace SAPILib
{
    public class SESHandle
    {
    }

    public class GraphicImageHandle
    {
    }

    public class SigFieldSettings
    {
        public int Page { get; set; }
        public int X { get; set; }
        public int Y { get; set; }
        public int Width { get; set; }
        public int Height { get; set; }
        public int SignatureType { get; set; }
        public int DependencyMode { get; set; }
        public TimeFormat TimeFormat { get; set; }
    }

    // C# forbids a member named like its class, so TimeFormat takes its TimeFormat property from
    // this base class.
    public class TimeFormatSettings
    {
        public string DateFormat { get; set; }
        public string TimeFormat { get; set; }
        public int ExtTimeFormat { get; set; }
    }

    public class TimeFormat : TimeFormatSettings
    {
    }

    public class SAPICrypt
    {
        private const int InvalidArgument = unchecked((int)0x80070057);
        private const int FileNotFound = unchecked((int)0x80070002);

        public int Init()
        {
            return 0;
        }

        public int HandleAcquire(ref SESHandle session)
        {
            session = new SESHandle();
            return 0;
        }

        public int Logon(SESHandle session, string user, string domain, string password)
        {
            return session == null || string.IsNullOrEmpty(user) || domain == null || password == null ? InvalidArgument : 0;
        }

        public int GraphicSigImageGUISelect(SESHandle session, int flags, int reserved, int mode, ref GraphicImageHandle image)
        {
            if (session == null) return InvalidArgument;
            image = new GraphicImageHandle();
            return 0;
        }

        public int GraphicSigImageSetDefaultEx(SESHandle session, GraphicImageHandle image, int flags)
        {
            return session == null || image == null ? InvalidArgument : 0;
        }

        public int SignatureFieldCreateSign(SESHandle session, int fileType, string fileName, SigFieldSettings settings, int flags, object reserved)
        {
            if (session == null || settings == null || settings.TimeFormat == null || string.IsNullOrEmpty(fileName)) return InvalidArgument;
            return File.Exists(fileName) ? 0 : FileNotFound;
        }

        public int Logoff(SESHandle session)
        {
            return session == null ? InvalidArgument : 0;
        }

        public int HandleRelease(object handle)
        {
            return handle == null ? InvalidArgument : 0;
        }
    }
}
