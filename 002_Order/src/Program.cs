/*
 * Passes a fixed web address to Process.Start and ends without waiting for it.
 */
using System;
namespace Order
{
    internal sealed class Program
    {
        [STAThread]
        private static void Main()
        {
            System.Diagnostics.Process.Start("http://www.vendor-store.example/Default.aspx?tabid=118");
        }
    }
}
