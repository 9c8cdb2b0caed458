/*
 * Opens the default mail program with a prefilled support-request message, then exits.
 */
using System;
using System.Diagnostics;

namespace EmailSupport
{
	internal sealed class Program
	{
		[STAThread]
		private static void Main()
		{
			// Shell-executes the mailto URI; Start throws if no handler is registered.
			Process.Start("mailto:support@vendor.example?subject=WinFormResizer for .NET 1.1 Support Request");
		}
	}
}
