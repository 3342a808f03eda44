// Stand-in for the MQC constants of IBM MQ's .NET client (IBM.WMQ): only the values the
// utility library and this stand-in use, with MQ's protocol numbers.
namespace IBM.WMQ
{
    public static class MQC
    {
        public const int MQOO_INPUT_SHARED = 0x2;
        public const int MQOO_FAIL_IF_QUIESCING = 0x2000;

        public const int MQPMO_NO_SYNCPOINT = 0x4;
        public const int MQPMO_SET_IDENTITY_CONTEXT = 0x400;

        public const int MQGMO_WAIT = 0x1;
        public const int MQGMO_NO_SYNCPOINT = 0x4;
        public const int MQGMO_FAIL_IF_QUIESCING = 0x2000;
        public const int MQWI_UNLIMITED = -1;

        public const int MQMO_MATCH_MSG_ID = 0x1;
        public const int MQMO_MATCH_CORREL_ID = 0x2;

        public const int MQMT_REQUEST = 1;
        public const int MQMT_REPLY = 2;
        public const int MQMT_DATAGRAM = 8;
        public const int MQPER_NOT_PERSISTENT = 0;
        public const int MQPER_PERSISTENT = 1;
        public const int MQEI_UNLIMITED = -1;
        public const string MQFMT_STRING = "MQSTR   ";

        public const int MQCC_FAILED = 2;
        public const int MQRC_NO_MSG_AVAILABLE = 2033;
        public const int MQRC_UNKNOWN_OBJECT_NAME = 2085;
    }
}
