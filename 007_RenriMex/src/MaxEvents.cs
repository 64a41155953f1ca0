/*
 * Wraps a Windows event log: the constructor registers the source when needed, opens the log and
 * writes a startup entry, Message adds entries, and Dispose releases the log. Errors are printed
 * to the console instead of thrown, so a failure before the log is created leaves it unset and
 * later messages are skipped.
 */
using System;
using System.Diagnostics;

namespace RenriMex
{
    public class MaxEvents
    {
        private EventLog myLog;

        public MaxEvents(string logName = "NorriNix Solutions")
        {
            try
            {
                // Register new event source if not already registered
                if (!EventLog.SourceExists(logName))
                    EventLog.CreateEventSource(logName, "Contoso Trading");

                myLog = new EventLog
                {
                    Source = logName,
                    Log = "Contoso Trading"
                };

                myLog.WriteEntry("Contoso eventViewer initialized.", EventLogEntryType.Information);
            }
            catch (Exception ex)
            {
                Console.WriteLine("Error: " + ex.Message);
            }
        }

        public void Message(string msg, EventLogEntryType entryType = EventLogEntryType.Information)
        {
            try
            {
                // The field is null if construction failed before the log was created or after
                // Dispose, and then the message is dropped.
                if (myLog != null)
                    myLog.WriteEntry(msg, entryType);
            }
            catch (Exception ex)
            {
                Console.WriteLine("Event log error: " + ex.Message);
            }
        }

        public void Dispose()
        {
            if (myLog != null)
            {
                myLog.Dispose();
                // Clearing the field makes a second Dispose call harmless and turns later Message
                // calls into no-ops.
                myLog = null;
            }
        }

        public string GetStartupPath()
        {
            // This gives the folder holding the executing assembly file, which can differ from the
            // process's current directory.
            return System.IO.Path.GetDirectoryName(
                System.Reflection.Assembly.GetExecutingAssembly().Location);
        }
    }
}
