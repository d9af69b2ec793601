/*
 * Runs the norderex assembly's entry point in-process with command-line style arguments, then
 * checks the destination folder and the unzip_log.txt it writes. Each test instance gets a fresh
 * temp work folder, which Dispose deletes recursively.
 */
using System;
using System.IO;
using System.IO.Compression;
using System.Reflection;
using Xunit;

// Runs norderex's own Main, as `norderex.exe <source.zip> <dest_dir>` does, and reads the log it
// leaves beside itself.
public class ProgramTests : IDisposable
{
    readonly string work = Path.Combine(Path.GetTempPath(), "norderex-" + Guid.NewGuid().ToString("N"));
    /// <summary>
    /// Every test reads this one path in the test host's base directory, so each assertion sees
    /// whatever the latest Run wrote.
    /// </summary>
    readonly string log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "unzip_log.txt");

    public ProgramTests() { Directory.CreateDirectory(work); }

    public void Dispose() { Directory.Delete(work, true); }

    static void Run(params string[] args)
    {
        // The args array is wrapped in an object[] because Invoke spreads that array over Main's
        // parameters, and Main takes one string[].
        Assembly.Load("norderex").EntryPoint.Invoke(null, new object[] { args });
    }

    [Fact]
    public void ExtractsIntoAnEmptiedFolder()
    {
        string source = Path.Combine(work, "in"), dest = Path.Combine(work, "out"), zip = Path.Combine(work, "rules.zip");
        Directory.CreateDirectory(source);
        File.WriteAllText(Path.Combine(source, "one.txt"), "first");
        File.WriteAllText(Path.Combine(source, "two.txt"), "second");
        ZipFile.CreateFromDirectory(source, zip);
        Directory.CreateDirectory(dest);
        // The pre-existing file lets the test show that the destination is emptied before
        // extraction.
        File.WriteAllText(Path.Combine(dest, "stray.txt"), "old");

        Run(zip, dest);

        Assert.False(File.Exists(Path.Combine(dest, "stray.txt")));
        Assert.Equal("first", File.ReadAllText(Path.Combine(dest, "one.txt")));
        Assert.Equal("second", File.ReadAllText(Path.Combine(dest, "two.txt")));
        Assert.EndsWith("SUCCESS!", File.ReadAllText(log));
    }

    [Fact]
    public void TooFewArgumentsLeaveOnlyTheUsage()
    {
        // Seeding the log lets exact equality show the run replaced the old text.
        File.WriteAllText(log, "an earlier run");
        Run("only-one.zip");
        Assert.Equal("Usage: norderex.exe <source.zip> <dest_dir>", File.ReadAllText(log));
    }

    [Fact]
    public void MissingZipIsLoggedAfterTheStartLines()
    {
        string zip = Path.Combine(work, "missing.zip"), dest = Path.Combine(work, "out");
        Run(zip, dest);
        // The zip is never created, and log lines are expected to be separated by bare "\n".
        Assert.StartsWith("Starting extraction:\nZIP: " + zip + "\nDEST: " + dest + "\nERROR: ", File.ReadAllText(log));
    }
}
