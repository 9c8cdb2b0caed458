using System;

namespace KnowledgeBase
{
    static class Program
    {
        /// <summary>
        ///  The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main()
        {
            System.Diagnostics.Process.Start("http://www.velnevel.com/Default.aspx?tabid=157");
        }
    }
}
