using System;
using System.Linq;
using MDFWUpdate.Properties;

namespace MDFWUpdate
{
	/// <summary>
	/// MDFWUpdate.exe &lt;file.mot&gt; [COMn]: updates the board on the converter at COMn, or on the first
	/// converter found, with the file, printing the log and the progress. Exit code 0 when the update completed.
	/// </summary>
	public static class Program
	{
		public static int Main(string[] args)
		{
			string name = MDUpdaterIF.getPortNames().FirstOrDefault(n => args.Length < 2 || n.Contains("(" + args[1] + ")")) ?? "";
			MDUpdaterIF updater = new MDUpdaterIF(name);
			string last = "";
			
			updater.motFile = args.Length > 0 ? args[0] : "";
			updater.ShowLine += s => { Console.WriteLine(s); last = s; };
			updater.UpdateProgress += p => Console.WriteLine("{0:0.0}%", p);
			updater.DoUpdate();
			updater.Dispose();
			
			return last == LogMessage.Complete ? 0 : 1;
		}
	}
}
