// Stand-in for Microsoft Enterprise Library Logging (Logger, LogEntry): only the members the
// utility library calls. Every entry written goes as one line to the console and to the file
// trace.log beside the program (the application's base directory).
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;

namespace Microsoft.Practices.EnterpriseLibrary.Logging
{
    public class LogEntry
    {
        internal readonly DateTime TimeStamp = DateTime.Now;
        internal readonly object Message;
        internal readonly string Category;
        internal readonly TraceEventType Severity;
        internal readonly string Title;

        public LogEntry(object message, string category, int priority, int eventId, TraceEventType severity, string title, IDictionary<string, object> properties)
        {
            Message = message;
            Category = category;
            Severity = severity;
            Title = title;
            ExtendedProperties = properties ?? new Dictionary<string, object>();
        }

        public IDictionary<string, object> ExtendedProperties { get; private set; }
    }

    public static class Logger
    {
        private static readonly object FileLock = new object();

        /// <summary>
        /// Always true in this stub, whereas Enterprise Library answers from its logging
        /// configuration.
        /// </summary>
        public static bool IsLoggingEnabled()
        {
            return true;
        }

        /// <summary>
        /// Passes every non-null entry, whereas Enterprise Library applies its configured filters.
        /// </summary>
        public static bool ShouldLog(LogEntry log)
        {
            return log != null;
        }

        public static void Write(LogEntry log)
        {
            string lstrLine = string.Join("\t", log.TimeStamp.ToString("yyyy-MM-dd HH:mm:ss.fff"), log.Category, log.Severity, log.Title,
                Convert.ToString(log.Message), string.Join("; ", log.ExtendedProperties.Select(p => p.Key + "=" + p.Value)));
            lstrLine = lstrLine.Replace("\r\n", " ").Replace('\n', ' ');
            lock (FileLock)
            {
                File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "trace.log"), lstrLine + Environment.NewLine);
            }
            Console.WriteLine(lstrLine);
        }
    }
}
