/*
 * Runs each launcher under mono with a stubs directory first on PATH and io-layer debug logging
 * on, then checks that its combined output names the expected address. The theory gives one
 * launcher name and its expected text per case.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Threading.Tasks;
using Xunit;

namespace Launchers.Tests
{
    public class LauncherTests
    {
        // Mono's shell-execute names the address it was handed in this log line, and LocalHelp's
        // viewer is the stand-in in stubs/, which prints what it was asked to open.
        private const string MonoLog = "process_create: Couldn't find executable ";

        /// <summary>
        /// Each expected string ends in a newline, so an address with extra characters after it on
        /// the same line does not match.
        /// </summary>
        [Theory]
        [InlineData("EmailSupport", MonoLog + "mailto:support@vendor.example?subject=WinFormResizer for .NET 1.1 Support Request\n")]
        [InlineData("Order", MonoLog + "http://www.vendor-store.example/Default.aspx?tabid=118\n")]
        [InlineData("Pricing", MonoLog + "http://www.velnevel.com/Default.aspx?tabid=122\n")]
        [InlineData("LocalHelp", "dexplore: collection ms-help://Norronor_Software_WinFormResizer_v2.0_for_.NET_1.1_REL/Norronor_Software_WinFormResizer_v2.0_for_.NET_1.1_REL\ndexplore: topic DefaultPage\n")]
        [InlineData("SupportRequest", MonoLog + "http://www.supportdesk.example/Default.aspx?tabid=159\n")]
        [InlineData("SupportForum", MonoLog + "http://www.support-forum.example/Default.aspx?TabId=107&forumid=2&scope=threads\n")]
        [InlineData("OnlineHelp", MonoLog + "http://www.vendor.example/Portals/_default/Online%20Help/WinFormResizer%20v2.0%20for%20.NET%201.1/webframe.html\n")]
        [InlineData("Downloads", MonoLog + "http://www.vendorsite.example/Default.aspx?tabid=93\n")]
        [InlineData("KnowledgeBase", MonoLog + "http://www.velnevel.com/Default.aspx?tabid=157\n")]
        public async Task LauncherHandsOverItsAddress(string launcher, string expected)
        {
            string root = AppContext.BaseDirectory;
            // Walks up from the build output until a folder holding stubs is found; at the
            // filesystem root GetDirectoryName returns null and Path.Combine throws.
            while (!Directory.Exists(Path.Combine(root, "stubs")))
                root = Path.GetDirectoryName(root.TrimEnd(Path.DirectorySeparatorChar));

            // The launcher's .exe is looked up in the build output folder, which is the working
            // directory. Shell execute must be off for stream redirection.
            var start = new ProcessStartInfo("mono", launcher + ".exe")
            {
                WorkingDirectory = AppContext.BaseDirectory,
                UseShellExecute = false,
                RedirectStandardOutput = true,
                RedirectStandardError = true,
            };
            // The stubs folder goes first, so its programs win over any of the same name later on
            // PATH.
            start.EnvironmentVariables["PATH"] = Path.Combine(root, "stubs") + ":" + Environment.GetEnvironmentVariable("PATH");
            start.EnvironmentVariables["MONO_LOG_LEVEL"] = "debug";
            start.EnvironmentVariables["MONO_LOG_MASK"] = "io-layer";

            using (var process = Process.Start(start))
            {
                // Stderr reading starts before stdout is awaited, so a full stderr pipe cannot
                // stall the child.
                var error = process.StandardError.ReadToEndAsync();
                string output = await process.StandardOutput.ReadToEndAsync() + await error;
                process.WaitForExit();
                // A substring check, so other log lines before or after the expected text do not
                // matter.
                Assert.Contains(expected, output);
            }
        }
    }
}
