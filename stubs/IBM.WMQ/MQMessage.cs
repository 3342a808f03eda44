// Stand-in for the message classes of IBM MQ's .NET client (IBM.WMQ): MQMessage, the put and get
// options and MQException, with only the members the utility library calls.
using System;
using System.Text;

namespace IBM.WMQ
{
    public class MQMessage
    {
        private byte[] mbytMessageId = new byte[24];
        private byte[] mbytCorrelationId = new byte[24];
        private byte[] mbytData = new byte[0];
        private int mintPosition;

        public string Format { get; set; } = "        ";
        public int Priority { get; set; }
        public int MessageType { get; set; } = MQC.MQMT_DATAGRAM;
        public int Persistence { get; set; }
        public int Expiry { get; set; } = MQC.MQEI_UNLIMITED;
        public int CharacterSet { get; set; } = 1208;
        public string ApplicationIdData { get; set; } = "";
        public string ReplyToQueueName { get; set; } = "";
        public string ReplyToQueueManagerName { get; set; } = "";
        internal DateTime PutTime { get; set; }

        // Ids are always 24 bytes: shorter values are padded with zeros, as MQ does.
        public byte[] MessageId
        {
            get { return mbytMessageId; }
            set { mbytMessageId = ToId(value); }
        }

        public byte[] CorrelationId
        {
            get { return mbytCorrelationId; }
            set { mbytCorrelationId = ToId(value); }
        }

        public int DataLength
        {
            get { return mbytData.Length - mintPosition; }
        }

        public void WriteString(string value)
        {
            byte[] lbytValue = TextEncoding().GetBytes(value ?? "");
            byte[] lbytData = new byte[mintPosition + lbytValue.Length];
            Array.Copy(mbytData, lbytData, mintPosition);
            lbytValue.CopyTo(lbytData, mintPosition);
            mbytData = lbytData;
            mintPosition = lbytData.Length;
        }

        // Reads up to length characters from the current position; DataLength counts bytes, so a
        // length taken from it reads the rest of the body.
        public string ReadString(int length)
        {
            string lstrRest = TextEncoding().GetString(mbytData, mintPosition, mbytData.Length - mintPosition);
            string lstrValue = lstrRest.Substring(0, Math.Min(length, lstrRest.Length));
            mintPosition += TextEncoding().GetByteCount(lstrValue);
            return lstrValue;
        }

        internal void CopyFrom(MQMessage source)
        {
            Format = source.Format;
            Priority = source.Priority;
            MessageType = source.MessageType;
            Persistence = source.Persistence;
            Expiry = source.Expiry;
            CharacterSet = source.CharacterSet;
            ApplicationIdData = source.ApplicationIdData;
            ReplyToQueueName = source.ReplyToQueueName;
            ReplyToQueueManagerName = source.ReplyToQueueManagerName;
            PutTime = source.PutTime;
            MessageId = source.MessageId;
            CorrelationId = source.CorrelationId;
            mbytData = (byte[])source.mbytData.Clone();
            mintPosition = 0;
        }

        internal static bool IsNone(byte[] id)
        {
            return Array.TrueForAll(id, b => b == 0);
        }

        private static byte[] ToId(byte[] value)
        {
            byte[] lbytId = new byte[24];
            if (value != null) Array.Copy(value, lbytId, Math.Min(value.Length, lbytId.Length));
            return lbytId;
        }

        /// <summary>
        /// Only CCSID 1200 is read as UTF-16 here, and every other CharacterSet as UTF-8, whereas
        /// IBM MQ converts text with the code page that the CharacterSet names.
        /// </summary>
        private Encoding TextEncoding()
        {
            return CharacterSet == 1200 ? Encoding.Unicode : Encoding.UTF8;
        }
    }

    public class MQPutMessageOptions
    {
        public int Options { get; set; }
    }

    public class MQGetMessageOptions
    {
        public int Options { get; set; }
        public int MatchOptions { get; set; } = MQC.MQMO_MATCH_MSG_ID | MQC.MQMO_MATCH_CORREL_ID;
        public int WaitInterval { get; set; }
    }

    public class MQException : Exception
    {
        public MQException(int completionCode, int reasonCode)
            : base("CompCode: " + completionCode + ", Reason: " + reasonCode)
        {
            CompletionCode = completionCode;
            ReasonCode = reasonCode;
        }

        public int CompletionCode { get; private set; }
        public int ReasonCode { get; private set; }

        // MqSeries.GetCorrelatedReply compares ToString with "CompCode: 2, Reason: 2033".
        public override string ToString()
        {
            return Message;
        }
    }
}
