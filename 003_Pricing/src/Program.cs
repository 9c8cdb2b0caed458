/*
 * Hands a fixed web address to Process.Start at startup, then exits.
 */
using System;
using System.Diagnostics;

namespace Pricing
{
    sealed class Program
    {
        [STAThread]
        static void Main()
        {
            Process.Start("http://www.velnevel.com/Default.aspx?tabid=122");
        }
    }
}
