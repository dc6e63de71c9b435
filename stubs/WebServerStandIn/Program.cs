// Stand-in for the program's web server: starts it from the command line.
using System;
using System.Threading;

namespace WebServerStandIn
{
	internal static class Program
	{
		/// <summary>
		/// WebServerStandIn [--port N] [--latest VERSION]: port 8080 and version 2.021 unless given.
		/// </summary>
		private static void Main(string[] args)
		{
			int port = 8080;
			string latest = "2.021";
			for (int i = 0; i + 1 < args.Length; i += 2)
			{
				if (args[i] == "--port") port = int.Parse(args[i + 1]);
				else if (args[i] == "--latest") latest = args[i + 1];
			}
			new WebServer(port, latest).Start();
			Console.WriteLine("Web server stand-in on http://127.0.0.1:{0}/, latest version {1}", port, latest);
			Thread.Sleep(Timeout.Infinite);
		}
	}
}
