/*
 * Runs the built installer under Mono's installutil in a child process and checks which folders
 * under a vendor folder remain. Each test instance makes a fresh temp folder in its constructor
 * and deletes it recursively in Dispose. Install fails the test with the tool's captured output
 * when the exit code isn't zero.
 */
using System;
using System.Diagnostics;
using System.IO;
using Xunit;

namespace eNoticeInstallerClass.Tests
{
    // The installer runs in its host, Mono's installutil, with LocalApplicationData (XDG_DATA_HOME
    // under Mono) pointed at a folder of each test's own.
    public class BeforeInstallTests : IDisposable
    {
        /// <summary>
        /// The "N" format gives 32 hex digits without hyphens, so no two instances share a folder.
        /// </summary>
        private readonly string dataHome = Path.Combine(Path.GetTempPath(), "eNoticeInstallerTests-" + Guid.NewGuid().ToString("N"));

        public BeforeInstallTests()
        {
            Directory.CreateDirectory(dataHome);
        }

        public void Dispose()
        {
            Directory.Delete(dataHome, true);
        }

        /// <summary>
        /// The constructor doesn't create this folder, so the second test starts without it.
        /// </summary>
        private string Vendor => Path.Combine(dataHome, "Example_Vendor");

        private void Install()
        {
            // installutil takes a name that starts with "/" for an option, so it is given a relative one.
            var start = new ProcessStartInfo("mono", "/usr/lib/mono/4.5/installutil.exe eNoticeInstallerClass.dll")
            {
                UseShellExecute = false,
                RedirectStandardOutput = true,
                WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory,
            };
            start.EnvironmentVariables["XDG_DATA_HOME"] = dataHome;
            // Under Mono, "all" makes file paths match case-insensitively and accepts backslash
            // separators.
            start.EnvironmentVariables["MONO_IOMAP"] = "all";
            using (var host = Process.Start(start))
            {
                // Reading all output before WaitForExit keeps the child from blocking on a full
                // pipe.
                string output = host.StandardOutput.ReadToEnd();
                host.WaitForExit();
                Assert.True(host.ExitCode == 0, output);
            }
        }

        [Fact]
        public void InstallDeletesEveryENoticeFolderWithItsContentsAndKeepsTheOthers()
        {
            // Two eNotice folders, one holding a nested version folder and file, beside one other
            // folder.
            Directory.CreateDirectory(Path.Combine(Vendor, "eNotice.exe_Url_1", "1.0.0.0"));
            File.WriteAllText(Path.Combine(Vendor, "eNotice.exe_Url_1", "1.0.0.0", "user.config"), "<configuration />");
            Directory.CreateDirectory(Path.Combine(Vendor, "eNotice"));
            Directory.CreateDirectory(Path.Combine(Vendor, "OtherProduct"));

            Install();

            // GetDirectories returns full paths; taking only the names lets the check require
            // exactly one survivor.
            Assert.Equal(new[] { "OtherProduct" }, Array.ConvertAll(Directory.GetDirectories(Vendor), Path.GetFileName));
        }

        [Fact]
        public void InstallWithoutTheVendorFolderFinishesWithoutError()
        {
            Install();

            Assert.False(Directory.Exists(Vendor));
        }
    }
}
