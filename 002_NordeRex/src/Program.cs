/*
 * Extracts the ZIP archive named by the first argument into the directory named by the second,
 * first deleting that directory and all its contents. Progress and any exception go to
 * unzip_log.txt beside the executable rather than to the console.
 */
using System;
using System.IO;
using System.IO.Compression;

namespace NordeRex
{
    class Program
    {
        static void Main(string[] args)
        {
            string logPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "unzip_log.txt");
            try
            {
                if (args.Length < 2)
                {
                    // Usage text goes only to the log, and the exit code stays 0.
                    File.WriteAllText(logPath, "Usage: norderex.exe <source.zip> <dest_dir>");
                    return;
                }

                string zipPath = args[0];
                string destDir = args[1];

                // Overwrites the previous run's log; later writes append to it.
                File.WriteAllText(logPath, "Starting extraction:\nZIP: " + zipPath + "\nDEST: " + destDir + "\n");

                // Cleanup of the target folder
                if (Directory.Exists(destDir))
                {
                    // Recursive delete clears old files, which this extraction overload would
                    // otherwise fail on.
                    Directory.Delete(destDir, true);
                }
                Directory.CreateDirectory(destDir);

                // Execute extraction
                System.IO.Compression.ZipFile.ExtractToDirectory(zipPath, destDir);

                File.AppendAllText(logPath, "SUCCESS!");
            }
            catch (Exception ex)
            {
                File.AppendAllText(logPath, "ERROR: " + ex.Message + "\n" + ex.StackTrace);
                // Any failure, whether in deleting, creating or extracting, sets exit code 1;
                // success leaves it at 0.
                Environment.ExitCode = 1;
            }
        }
    }
}
