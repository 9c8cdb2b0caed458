/*
 * Passes a fixed forum web address to Process.Start, then returns immediately.
 */
using System;
using System.Diagnostics;

namespace SupportForum
{
internal sealed class Program
{
	[STAThread]
	private static void Main()
	{
		Process.Start("http://www.support-forum.example/Default.aspx?TabId=107&forumid=2&scope=threads");
	}
}
}
