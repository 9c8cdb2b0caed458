/*
 * Hands a fixed online help address to Process.Start and returns without waiting for it.
 */
using System;
using System.Diagnostics;

namespace OnlineHelp {
	sealed class Program {
		[STAThread]
		static void Main() {
			Process.Start("http://www.vendor.example/Portals/_default/Online%20Help/WinFormResizer%20v2.0%20for%20.NET%201.1/webframe.html");
		}
	}
}
