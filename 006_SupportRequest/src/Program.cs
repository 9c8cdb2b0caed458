/*
 * Launches a fixed support page through Process.Start and then exits immediately.
 */
using System;
using System.Diagnostics;

namespace SupportRequest {
    static class Program {
        [STAThread]
        static void Main() {
            Process.Start("http://www.supportdesk.example/Default.aspx?tabid=159");
        }
    }
}
