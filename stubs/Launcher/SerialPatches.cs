// Stand-in for the System.IO.Ports.SerialPort members that Mono lacks or that fail on a pseudo-terminal
// (the simulated controller's port). Patched at run time with Lib.Harmony, as .NET behaves on Windows:
// - ReceivedBytesThreshold set: Mono throws NotImplementedException; the value is kept per port.
// - DataReceived: Mono never raises it; a watcher thread started after Open raises it (SerialData.Chars)
//   when new bytes arrive and the received count reaches the threshold, and ends when the port closes.
// - GetPortNames: lists the "COMn" entries of the current folder (the ports linked there), not /dev/tty*.
// - the DTR/RTS signal calls: a pseudo-terminal has no modem lines, so their IOException is swallowed.
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Ports;
using System.Linq;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Text.RegularExpressions;
using System.Threading;
using HarmonyLib;

namespace Launcher
{
    public static class SerialPatches
    {
        private class PortState
        {
            public int Threshold = 1;
            public int WatcherGeneration;
        }

        private static readonly ConditionalWeakTable<SerialPort, PortState> States = new ConditionalWeakTable<SerialPort, PortState>();
        private static readonly MethodInfo OnDataReceived = AccessTools.Method(typeof(SerialPort), "OnDataReceived", new[] { typeof(SerialDataReceivedEventArgs) });
        private static readonly ConstructorInfo DataReceivedArgs = AccessTools.Constructor(typeof(SerialDataReceivedEventArgs), new[] { typeof(SerialData) });
        private static bool applied;

        /// <summary>Patches SerialPort once for the whole process (later calls do nothing).</summary>
        public static void Apply()
        {
            lock (States)
            {
                if (applied) return;
                applied = true;
                var harmony = new Harmony("stubs.launcher.serialport");
                var port = typeof(SerialPort);
                var self = typeof(SerialPatches);
                harmony.Patch(AccessTools.PropertySetter(port, nameof(SerialPort.ReceivedBytesThreshold)), new HarmonyMethod(self, nameof(SetThreshold)));
                harmony.Patch(AccessTools.Method(port, nameof(SerialPort.Open)), postfix: new HarmonyMethod(self, nameof(StartWatcher)));
                harmony.Patch(AccessTools.Method(port, nameof(SerialPort.GetPortNames)), new HarmonyMethod(self, nameof(PortNames)));
                var stream = port.Assembly.GetType("System.IO.Ports.SerialPortStream");
                harmony.Patch(AccessTools.Method(stream, "SetSignal"), finalizer: new HarmonyMethod(self, nameof(IgnoreSignalError)));
            }
        }

        private static bool SetThreshold(SerialPort __instance, int value)
        {
            if (value <= 0)
                throw new ArgumentOutOfRangeException(nameof(SerialPort.ReceivedBytesThreshold));
            States.GetOrCreateValue(__instance).Threshold = value;
            return false;
        }

        private static bool PortNames(ref string[] __result)
        {
            __result = Directory.GetFileSystemEntries(".").Select(Path.GetFileName)
                .Where(n => Regex.IsMatch(n, "^COM[0-9]+$")).OrderBy(n => n.Length).ThenBy(n => n).ToArray();
            return false;
        }

        private static Exception IgnoreSignalError(Exception __exception)
        {
            return __exception is IOException ? null : __exception;
        }

        private static void StartWatcher(SerialPort __instance)
        {
            var state = States.GetOrCreateValue(__instance);
            var generation = Interlocked.Increment(ref state.WatcherGeneration);
            new Thread(() => Watch(__instance, state, generation)) { IsBackground = true, Name = "DataReceived " + __instance.PortName }.Start();
        }

        // Raises DataReceived, on this worker thread, each time more bytes are waiting than were seen last.
        private static void Watch(SerialPort port, PortState state, int generation)
        {
            var seen = 0;
            while (state.WatcherGeneration == generation)
            {
                int waiting;
                try
                {
                    if (!port.IsOpen) return;
                    waiting = port.BytesToRead;
                }
                catch (Exception)
                {
                    return;
                }
                if (waiting > seen && waiting >= state.Threshold)
                {
                    try
                    {
                        OnDataReceived.Invoke(port, new[] { DataReceivedArgs.Invoke(new object[] { SerialData.Chars }) });
                    }
                    catch (TargetInvocationException e)
                    {
                        Console.Error.WriteLine("DataReceived handler: " + e.InnerException);
                    }
                    try
                    {
                        waiting = port.IsOpen ? port.BytesToRead : 0;
                    }
                    catch (Exception)
                    {
                        return;
                    }
                }
                seen = waiting;
                Thread.Sleep(5);
            }
        }
    }
}
