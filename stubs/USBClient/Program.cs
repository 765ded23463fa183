// Stand-in for USBClient.exe, the helper that reaches a BlackBerry through the desktop manager over
// USB. There is no device here: a folder stands for it. The send commands copy the named file into
// that folder, receiveCSV copies the named file from it into the working directory. Exit codes are
// the helper's: 0 done, 1 no device, 2 wrong password.
using System;
using System.Configuration;
using System.IO;

namespace USBClient
{
	static class Program
	{
		static int Main(string[] args)
		{
			// The program may be started by a path written with backslashes, which Mono keeps.
			string home = Path.GetDirectoryName(typeof(Program).Assembly.Location.Replace('\\', Path.DirectorySeparatorChar));
			string device = Path.Combine(home, ConfigurationManager.AppSettings["DeviceFolder"] ?? "device");
			string password = ConfigurationManager.AppSettings["DevicePassword"] ?? "";
			if (args.Length < 2 || !Directory.Exists(device))
				return 1;
			if ((args.Length > 2 ? args[2] : "") != password)
				return 2;
			string file = args[1].Replace('\\', Path.DirectorySeparatorChar);
			try
			{
				switch (args[0])
				{
					case "sendXML":
					case "sendLookup":
					case "sendCSV":
						File.Copy(file, Path.Combine(device, Path.GetFileName(file)), true);
						return 0;
					case "receiveCSV":
						File.Copy(Path.Combine(device, Path.GetFileName(file)), Path.GetFileName(file), true);
						return 0;
				}
			}
			catch (IOException)
			{
			}
			return 1;
		}
	}
}
