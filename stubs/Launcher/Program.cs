// Stand-in runner for Mono: applies SerialPatches (the serial members Mono lacks) and then runs a
// program in this process, as `mono Launcher.exe <program.exe> [args]`.
using System;
using System.IO;
using System.Reflection;

namespace Launcher
{
    public static class Program
    {
        [STAThread]
        public static int Main(string[] args)
        {
            if (args.Length == 0)
            {
                Console.Error.WriteLine("usage: mono Launcher.exe <program.exe> [args]");
                return 2;
            }
            var program = Path.GetFullPath(args[0]);
            var folder = Path.GetDirectoryName(program);
            // The program's own assemblies (e.g. the weak-named System.Management) are found beside it.
            AppDomain.CurrentDomain.AssemblyResolve += (sender, e) =>
            {
                var file = Path.Combine(folder, new AssemblyName(e.Name).Name + ".dll");
                return File.Exists(file) ? Assembly.LoadFrom(file) : null;
            };
            SerialPatches.Apply();
            var rest = new string[args.Length - 1];
            Array.Copy(args, 1, rest, 0, rest.Length);
            return AppDomain.CurrentDomain.ExecuteAssembly(program, rest);
        }
    }
}
