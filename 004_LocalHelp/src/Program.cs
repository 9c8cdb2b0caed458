/*
 * Launches an external help viewer on a help collection's default topic, then returns without
 * waiting for the viewer.
 */
using System;
using System.Diagnostics;

namespace LocalHelp;

internal sealed class Program
{
    [STAThread]
    private static void Main()
    {
        var process = new Process();
        process.StartInfo.FileName = "dexplore.exe";
        process.StartInfo.Arguments = "/helpcol ms-help://Norronor_Software_WinFormResizer_v2.0_for_.NET_1.1_REL/Norronor_Software_WinFormResizer_v2.0_for_.NET_1.1_REL /LaunchNamedUrlTopic DefaultPage";
        // Main exits straight after this call while the viewer keeps running.
        process.Start();
    }
}
