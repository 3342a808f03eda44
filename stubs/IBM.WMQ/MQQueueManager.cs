// Stand-in for IBM MQ's queue manager and queues (IBM.WMQ MQQueueManager, MQQueue). Queues live in
// this process, keyed by queue manager and queue name, and are created on first use; the channel
// and connection name of a client connection are accepted and not used.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading;

namespace IBM.WMQ
{
    public class MQQueueManager
    {
        private readonly string mstrName;

        public MQQueueManager(string queueManagerName)
        {
            // No connection is made, so construction never fails; the IBM MQQueueManager throws
            // MQException when it cannot reach the queue manager.
            mstrName = queueManagerName ?? "";
        }

        public MQQueueManager(string queueManagerName, string channel, string connectionName)
            : this(queueManagerName)
        {
        }

        public MQQueue AccessQueue(string queueName, int openOptions)
        {
            return AccessQueue(queueName, openOptions, null, null, null);
        }

        // A queue manager name opens the queue of that (remote) queue manager.
        public MQQueue AccessQueue(string queueName, int openOptions, string queueManagerName, string dynamicQueueName, string alternateUserId)
        {
            if (string.IsNullOrEmpty(queueName)) throw new MQException(MQC.MQCC_FAILED, MQC.MQRC_UNKNOWN_OBJECT_NAME);
            // openOptions is ignored, and any non-empty name opens a queue. IBM MQ gives reason
            // 2085 for a queue the queue manager does not define, and refuses a Get on a queue
            // that was not opened for input.
            return new MQQueue(string.IsNullOrEmpty(queueManagerName) ? mstrName : queueManagerName, queueName);
        }

        public void Close()
        {
        }

        /// <summary>
        /// This is empty, as both Close methods are, so the manager and its queues still work
        /// afterwards; IBM MQ fails later calls on a closed queue or a disconnected manager.
        /// </summary>
        public void Disconnect()
        {
        }
    }

    public class MQQueue
    {
        private static readonly Dictionary<string, List<MQMessage>> Queues = new Dictionary<string, List<MQMessage>>();
        private static long mlngLastId;
        private readonly string mstrKey;

        internal MQQueue(string queueManagerName, string queueName)
        {
            Name = queueName;
            mstrKey = queueManagerName + "|" + queueName;
        }

        public string Name { get; private set; }

        public void Put(MQMessage message, MQPutMessageOptions options)
        {
            if (MQMessage.IsNone(message.MessageId))
            {
                byte[] lbytId = new byte[24];
                Guid.NewGuid().ToByteArray().CopyTo(lbytId, 0);
                BitConverter.GetBytes(Interlocked.Increment(ref mlngLastId)).CopyTo(lbytId, 16);
                message.MessageId = lbytId;
            }
            message.PutTime = DateTime.UtcNow;
            MQMessage lobjCopy = new MQMessage();
            lobjCopy.CopyFrom(message);
            lock (Queues)
            {
                Messages().Add(lobjCopy);
                Monitor.PulseAll(Queues);
            }
        }

        // Takes the first unexpired message that matches the ids asked for (an id of zeros matches
        // any), waiting up to WaitInterval ms with MQGMO_WAIT; else reason 2033.
        public void Get(MQMessage message, MQGetMessageOptions options)
        {
            bool lblnWait = (options.Options & MQC.MQGMO_WAIT) != 0;
            DateTime ldtmEnd = DateTime.UtcNow.AddMilliseconds(lblnWait ? Math.Max(options.WaitInterval, 0) : 0);
            lock (Queues)
            {
                while (true)
                {
                    List<MQMessage> lobjMessages = Messages();
                    lobjMessages.RemoveAll(m => m.Expiry > 0 && m.PutTime.AddMilliseconds(m.Expiry * 100.0) < DateTime.UtcNow);
                    MQMessage lobjFound = lobjMessages.Find(m => Matches(m, message, options.MatchOptions));
                    if (lobjFound != null)
                    {
                        lobjMessages.Remove(lobjFound);
                        message.CopyFrom(lobjFound);
                        return;
                    }
                    TimeSpan ltsLeft = ldtmEnd - DateTime.UtcNow;
                    if (lblnWait && options.WaitInterval == MQC.MQWI_UNLIMITED)
                        Monitor.Wait(Queues);
                    else if (ltsLeft > TimeSpan.Zero)
                        Monitor.Wait(Queues, ltsLeft);
                    else
                        throw new MQException(MQC.MQCC_FAILED, MQC.MQRC_NO_MSG_AVAILABLE);
                }
            }
        }

        public void Close()
        {
        }

        private static bool Matches(MQMessage stored, MQMessage wanted, int matchOptions)
        {
            if ((matchOptions & MQC.MQMO_MATCH_MSG_ID) != 0 && !MQMessage.IsNone(wanted.MessageId)
                && !stored.MessageId.SequenceEqual(wanted.MessageId)) return false;
            return (matchOptions & MQC.MQMO_MATCH_CORREL_ID) == 0 || MQMessage.IsNone(wanted.CorrelationId)
                || stored.CorrelationId.SequenceEqual(wanted.CorrelationId);
        }

        private List<MQMessage> Messages()
        {
            List<MQMessage> lobjMessages;
            if (!Queues.TryGetValue(mstrKey, out lobjMessages))
            {
                lobjMessages = new List<MQMessage>();
                Queues.Add(mstrKey, lobjMessages);
            }
            return lobjMessages;
        }
    }
}
