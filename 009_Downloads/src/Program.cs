/*
 * Opens a fixed web page through the shell, then exits without waiting.
 */
using System;
using System.Diagnostics;

namespace Downloads
{
	sealed class Program
	{
		/// <summary>
		/// Runs the main thread in a single-threaded COM apartment.
		/// </summary>
		[STAThread]
		static void Main()
		{
            Process.Start( "http://www.vendorsite.example/Default.aspx?tabid=93" );
		}
	}
}
