/*
 * Runs a firmware update over a serial port. It opens the port, then sends a fixed command
 * sequence (handshake, info, erase, write, verify, complete) and streams a line-based firmware
 * file. Commands and replies are ASCII strings ended by NUL. A DataReceived handler rebuilds the
 * replies, and ParseRecv stores them in the shared result, doneResult, ack and resultArgs fields.
 * Each command sets result to Undefine, sends, and then CheckResult or CheckDoneResult blocks,
 * polling those fields until a reply arrives or the wait times out. Progress goes out through
 * UpdateProgress as a percentage, and each stage is mapped into its own range.
 */
using System;
using System.IO;
using System.IO.Ports;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using System.Threading.Tasks;
using System.Management;
using MDFWUpdate.Properties;

namespace MDFWUpdate
{
	public class MDUpdaterIF
	{
		class Result
		{
			/// <summary>
			/// Positive codes are error numbers the device sends as the second token of a reply;
			/// only some of them get a message in ShowResult.
			/// </summary>
			public const int OK = 0, InternalError = 1, TooEarly = 2, Belated = 3, Busy = 4, InvalidDate = 5, Verify = 6, OutOfRange = 7, LineNumber = 8;
			/// <summary>
			/// Negative codes are outcomes set on this side. Undefine means a command is still
			/// waiting for its reply, and Done marks a DONE line seen while a plain reply was
			/// expected.
			/// </summary>
			public const int Undefine = -1, NG = -2, Timeout = -3, InvokeRequired = -4, InvalidBoard = -5, InvalidCPU = -6, Invalidmot = -7, SendErr = -8, ConnectErr = -9, Finished = -10, Done = -11;
		}
		
		/// <summary>
		/// Minimum change, in percent, before UpdateProgressSub raises UpdateProgress again.
		/// </summary>
		const double progressInterval = 0.1;
		const int wait_ms = 2000;
		const int waitInterval = 10;
		/// <summary>
		/// The polling loops check every waitInterval ms for waitTime rounds, so a plain reply has
		/// 200 × 10 ms = 2 s to arrive.
		/// </summary>
		const int waitTime = 200;
		
		const string novaName = "NOVA electronics MD Series USB to RS232C Converter Virtual COM Port";
		
		/// <summary>
		/// Takes the port name from the parenthesised part of a device name, e.g. "...Port (COM3)"
		/// gives "COM3".
		/// </summary>
		static Regex comCheck = new Regex(@"[(](?<name>COM[0-9]+)[)]", RegexOptions.Compiled|RegexOptions.Singleline);

		/// <summary>ログ用イベント</summary>
		public event Action<string> ShowDebugLine = e => { Thread.Sleep(1); return; };
		/// <summary>ログ用イベント</summary>
		public event Action<string> ShowSendLine = e => { Thread.Sleep(1); return; };
		/// <summary>ログ用イベント</summary>
		public event Action<string> ShowRecvLine = e => { Thread.Sleep(1); return; };
		/// <summary>ログ用イベント</summary>
		public event Action<string> ShowLine = e => { Thread.Sleep(1); return; };
		/// <summary>プログレスバー更新用イベント</summary>
		public event Action<double> UpdateProgress = e => { return; };
		
		/// <summary>
		/// Queries WMI Win32_PnPEntity and returns the full display names that contain the fixed
		/// converter name. These names are what the constructor expects.
		/// </summary>
		public static List<string> getPortNames()
		{
			List<string> result = new List<string>();
			ManagementClass mc = new ManagementClass("Win32_PnPEntity");
        	ManagementObjectCollection moc = mc.GetInstances();
        	foreach (ManagementObject mo in moc)
			{
                object o = mo.GetPropertyValue("Name");
				
				if(o != null){
					string s = o.ToString();
					if(s.IndexOf(novaName) >= 0){
						result.Add(s);
					}
				}
			}
			
			return result;
		}
		
		/// <summary>
		/// Stays empty when the constructor's name has no "(COMn)" part; Exists is then false and
		/// Connect fails.
		/// </summary>
		string portName = "";
		SerialPort port;
		/// <summary>
		/// NUL ends every outgoing command and splits the incoming stream into replies.
		/// </summary>
		string terminator = "\x0";
		object lockObj = new object();
		/// <summary>
		/// Holds the received bytes after the last NUL, a reply that has not finished arriving.
		/// </summary>
		string recvBuffer = "";
		/// <summary>
		/// Largest chunk SendMot packs. The WRITE and VERIFY replies can raise it, but never below
		/// 64.
		/// </summary>
		int sendSize = 64;
		/// <summary>
		/// Tokens of the last reply whose first token matched response.
		/// </summary>
		string[] resultArgs;
		int retry = 3;
		
		/// <summary>
		/// Set by each PROGRESS line; CheckDoneResult uses it to start another wait window.
		/// </summary>
		bool ack;
		int result;
		int doneResult;
		double progressWidth;
		double progressOffset;
		double progressCurrent;
		int motLines;
		
		string response = "";
		string boardName = "";
		string cpuName = "";
		string ldrVer = "";
		public string motFile = "";
		
		/// <summary>
		/// The constructor subscribes UpdateProgressEvent, so progressCurrent always tracks the
		/// last value reported.
		/// </summary>
		public MDUpdaterIF(string name)
		{
			Match m = comCheck.Match(name);
			if(m.Success){
				portName = m.Groups["name"].Value;
			}
			
			UpdateProgress += UpdateProgressEvent;
		}

		/// <summary>
		/// Returns 0 if the port is open or already was, and 1 otherwise. When the port name is not
		/// listed, Missing sets result and doneResult to ConnectErr so that any waiting loop ends.
		/// </summary>
		public int Connect()
		{
			if(port != null && port.IsOpen){
				ShowDebugLine("Already connected.");
				return 0;
			}
			
			try{
				if(Exists){
					port = new SerialPort(portName);
				}else{
					Missing();
					return 1;
				}
			}catch(Exception e){
				ShowDebugLine(e.Message);
				result = Result.ConnectErr;
				if(port!=null){
					port.Dispose();
					port = null;
				}
				return 1;
			}
			
			port.DataReceived += new SerialDataReceivedEventHandler(DataReceivedHandler);
			port.ReadBufferSize = 64;
			port.WriteBufferSize = 32*1024;
			// A write that blocks longer than 100 ms throws, and serialWrite then treats the link
			// as lost.
			port.WriteTimeout = 100;
			
			try{
				port.Open();
			}catch(Exception e){
				ShowDebugLine(e.Message);
				Missing();
				port.Dispose();
				port = null;
				return 1;
			}
			
			return 0;
		}
		
		bool Exists {
			get {
				string[] portNames = SerialPort.GetPortNames();
				
				return portNames.Contains(portName);
			}
		}
		
		void Missing() {
			result = doneResult = Result.ConnectErr;
			ShowLine(LogMessage.LostConnection);
		}
		
		public void Dispose()
		{
			Disconnect();
			// Replacing the delegates also drops the UpdateProgressEvent subscription.
			ShowLine = s => {return;};
			ShowDebugLine = s => {return;};
			UpdateProgress = s => {return;};
		}
		
		/// <summary>
		/// Takes the same lock as DataReceivedHandler, so the port cannot be closed while a read is
		/// in progress. force hides close errors; Restart passes true.
		/// </summary>
		public void Disconnect(bool force)
		{
			lock(lockObj){
				if(port!=null){
					try{
						ShowDebugLine("close.");
						port.Close();
					}catch(Exception e){
						if(!force){
							ShowDebugLine(e.Message);
						}
					}finally{
						if(port!=null){
							port.Dispose();
						}
						port = null;
					}
				}
			}
		}
		
		public void Disconnect()
		{
			Disconnect(false);
		}
		
		/// <summary>
		/// A failed write sets result and doneResult to SendErr. This is why a command's following
		/// CheckResult returns at once instead of waiting out its timeout.
		/// </summary>
		public int Send(string input)
		{
			byte[] buf = Encoding.ASCII.GetBytes(input + terminator);
			
			int ret = serialWrite(buf);
			
			// Only the first 64 characters go to the log, followed by "...".
			string showStr = (input.Length < 64? input: input.Substring(0,64)+"...");
			ShowSendLine(showStr);
            
            if(ret != 0){
            	result = doneResult = Result.SendErr;
            	return ret;
            }
            
            return 0;
		}
		
		int serialWrite(byte[] buf)
		{
			if(port == null){
				return 1;
			}
			
			try{
				port.Write(buf, 0, buf.Length);
				return 0;
			}catch(Exception e){
				ShowDebugLine(e.Message);
			}
			
			// Reached only when the write throws; the port is closed so later sends return 1 at
			// once.
			ShowLine(LogMessage.LostConnection);
			Disconnect();
			
			return 1;
		}
		
		void DataReceivedHandler(
		                    object sender,
		                    SerialDataReceivedEventArgs e)
		{
			lock(lockObj){
				if(port == null || !port.IsOpen)
					return;
				
				// Reads again until the driver buffer is empty. ParseRecv may have closed the
				// port, so the check is repeated after each pass.
				while(0 < port.BytesToRead){
					DataReceivedEvent();
					
					if(port == null || !port.IsOpen)
						break;
				}
			}
		}
		
		void DataReceivedEvent()
		{

			byte[] buf = null;
			int rbyte = port.BytesToRead;
			if (0 < rbyte) {
				buf = new byte[rbyte];
				int pos = 0;
				while(pos < rbyte){
					int nbyte = port.Read(buf, pos, rbyte-pos);
					pos += nbyte;
				}
			}
			
			// Example: recvBuffer "" plus "ACK 0\0PRO" gives end 5, so "ACK 0" is parsed and "PRO"
			// is kept. Without any NUL, end is -1 and everything is kept.
			string input = recvBuffer + Encoding.ASCII.GetString(buf);
			int end = input.LastIndexOf('\0');
			recvBuffer = input.Substring(end + 1);
			input = input.Substring(0, end + 1);
			string[] inputs = input.Split(new char[]{'\0'},
			                              StringSplitOptions.RemoveEmptyEntries);
			
			foreach(string line in inputs){
				ParseRecv(line);
			}
		}
		
		/// <summary>
		/// Tries decimal first and falls back to hex, so "12" gives 12 and "1A" gives 26. Text that
		/// is neither gives 0 and a debug line.
		/// </summary>
		int strtol(string str)
		{
			try{
				int i;
				return int.TryParse(str, out i)? i: Convert.ToInt32(str, 16);
			}catch(Exception e){
				ShowDebugLine(e.Source+" "+e.Message);
				return 0;
			}
		}
		
		uint strtoul(string str)
		{
			try{
				uint i;
				return uint.TryParse(str, out i)? i: Convert.ToUInt32(str, 16);
			}catch(Exception e){
				ShowDebugLine(e.Source+" "+e.Message);
				return 0;
			}
		}
		
		void UpdateProgressEvent(double arg)
		{
			progressCurrent = arg;
		}
		
		void SetProgress(double arg)
		{
			progressOffset = arg;
			UpdateProgress(arg);
		}
		
		void SetProgress(double start, double end)
		{
			progressOffset = start;
			progressWidth = end-start;
			UpdateProgress(start);
		}
		
		/// <summary>
		/// Maps a count into the current stage range. With offset 10 and width 44, 50 of 100 gives
		/// 10 + 0.5 × 44 = 32.
		/// </summary>
		void UpdateProgressSub(int arg, int max)
		{
			if(max == 0){
				return;
			}
			
			double currentProgress = (double)arg/max*progressWidth+progressOffset;
			
			if(Math.Abs(currentProgress-progressCurrent) > progressInterval){
				UpdateProgress(currentProgress);
			}
		}

		
		/// <summary>
		/// Positive codes other than these give no message here.
		/// </summary>
		void ShowResult(int arg)
		{
			switch(arg){
				case Result.NG:
				case Result.InternalError:
				case Result.TooEarly:
				case Result.Belated:
					ShowLine(LogMessage.SessionError);
					break;
				case Result.Verify:
					ShowLine(LogMessage.VerifyError);
					break;
				case Result.OutOfRange:
					ShowLine(LogMessage.OutOfRange);
					ShowLine(LogMessage.InvalidFile);
					break;
			}
		}
		
		/// <summary>
		/// The board name from the NVR reply must equal the firmware file name without its
		/// extension, e.g. "ABC" for "ABC.mot".
		/// </summary>
		bool BoardValid()
		{
			return boardName == Path.GetFileNameWithoutExtension(motFile);
		}
		
		
		/// <summary>
		/// The poll runs on a task, but Wait blocks the caller, so the call is synchronous. Done is
		/// turned into OK, so a DONE line in place of the expected reply counts as success.
		/// </summary>
		int CheckResult()
		{
			var task = Task.Factory.StartNew(
				() => {
					for(int i=0; i<waitTime; i++){
						if(result != Result.Undefine)
							return;
						
						Thread.Sleep(waitInterval);
					}
					
					result = Result.Timeout;
					ShowLine(LogMessage.Timeout);
				});
			
			task.Wait();
			
			if(result > 0){
				ShowResult(result);
			}
			
			if(result == Result.Done){
				result = Result.OK;
			}
			
			return result;
		}
		
		int CheckDoneResult()
		{
			var task = Task.Factory.StartNew(
				() => {
					// Each window is 600 × 10 ms = 6 s. If a PROGRESS line arrives during a
					// window, another window starts, so long erases do not time out. If the port
					// disappears, Missing sets doneResult and the loop returns on its next check.
					int waitCount = waitTime*retry;
					
					do{
						ack = false;
						
						for(int i=0; i<waitCount; i++){
							if(doneResult != Result.Undefine)
								return;
							
							Thread.Sleep(waitInterval);
							
							if(!Exists) {
								Missing();
							}
						}
					}while(ack);
					
					doneResult = Result.Timeout;
					ShowLine(LogMessage.Timeout);
				});
			
			task.Wait();
			
			if(doneResult > 0){
				ShowResult(doneResult);
			}
			
			return doneResult;
		}
		
		void ParseRecv(string str)
		{
			ShowRecvLine(str);
			
			string[] parts = str.Split(new char[]{' '});
			
			// A reply that starts with the awaited token sets result from its second token; a
			// reply with no second token counts as 0.
			if(parts[0] == response){
				result = parts.Length >= 2? strtol(parts[1]): 0;
				resultArgs = parts;
			}else{
				switch(parts[0]){
					case "PROGRESS":
						ack = true;
						if(parts.Length >= 3){
							UpdateProgressSub(strtol(parts[1]), strtol(parts[2]));
						}
						break;
					
					case "DONE":
						result = Result.Done;
						doneResult = parts.Length >= 2? strtol(parts[1]): 0;
						break;
					
					case "NG":
						result = Result.NG;
						break;
					
					case "NVR":
						boardName = parts.Length >= 2? parts[1]: "";
						result = Result.InvokeRequired;
						break;
					
					case "INFO":
						cpuName = parts.Length >= 2? parts[1]: "";
						ldrVer = parts.Length >= 3? parts[2]: "";
						result = 0;
						break;
					
					case "FINISHED":
						result = Result.Finished;
						ShowLine(LogMessage.AlreadyFinished);
						break;
				}
			}
		}
		
		/// <summary>
		/// Repeats only on Timeout and returns the shared result field, not the value func
		/// returned.
		/// </summary>
		int RepeatCommand(Func<int> func, int num)
		{
			for(int i=0; i < num; i++){
				if(func() != Result.Timeout)
					break;
			}
			
			if(result == Result.Timeout)
				ShowLine(LogMessage.Timeout);
			
			return result;
		}
		
		int RepeatCommand(Func<int> func)
		{
			return RepeatCommand(func, retry);
		}
		
		int CommandNVC()
		{
			response = "LDR";
			result = Result.Undefine;
			Send("NVC NovaFW");
			
			int r = CheckResult();
			
			// InvokeRequired comes from an NVR reply. The board must be restarted into its loader,
			// which DoUpdate does through Restart, and only if the board matches the file.
			if(r == Result.InvokeRequired){
				if(BoardValid()){
					return r;
				}
				
				ShowLine(LogMessage.InvalidFile);
				result = Result.InvalidBoard;
				return result;
			}
			else if(r == Result.NG){
				ShowLine(LogMessage.BootloaderNotReady);
			}
			
			return r;
		}
		
		int CommandInfo()
		{
			response = "";
			result = Result.Undefine;
			Send("INFO");
			return CheckResult();
		}
		
		int CommandStatus()
		{
			response = "STATUS";
			result = Result.Undefine;
			Send("status");
			return CheckResult();
		}
		
		/// <summary>
		/// The line count is the denominator that SendMot uses for progress.
		/// </summary>
		int CheckMot()
		{
			StreamReader sr = new StreamReader(motFile);
			motLines = 0;
			while(!sr.EndOfStream){
				sr.ReadLine();
				motLines++;
			}
			sr.Close();
			
			return Result.OK;
		}
		
		int CommandErase()
		{
			response = "ERASE";
			result = Result.Undefine;
			doneResult = Result.Undefine;
			Send("erase");
			return CheckResult();
		}
		
		int CommandWrite()
		{
			response = "WRITE";
			result = Result.Undefine;
			doneResult = Result.Undefine;
			Send("write");
			return CheckResult();
		}
		

		/// <summary>
		/// Lines are joined by "\n" into chunks of at most sendSize, and each full chunk must get
		/// an ACK reply of 0. For example, with sendSize 64 and 20-character lines, the chunk holds
		/// 20, 41, then 62 characters; the fourth line (62 + 21 &gt; 64) flushes the first three.
		/// </summary>
		int SendMot()
		{
			StreamReader sr = new StreamReader(motFile);
			int line = 0;
			int ret = Result.OK;
			StringBuilder sb = new StringBuilder();
			bool readAll = false;
			response = "ACK";

			while(!sr.EndOfStream){
				string s = sr.ReadLine();
				
				// Only a chunk that holds lines is flushed, so a line longer than sendSize goes out
				// alone, in a chunk of its own.
				if(sb.Length != 0 && sb.Length + s.Length + 1 > sendSize){
					result = Result.Undefine;
					ret = Send(sb.ToString());
					
					if(ret != 0 || CheckResult() != 0)
						break;
					
					sb.Clear();
				}
				
				if(sb.Length != 0)
					sb.Append("\n");
				sb.Append(s);
				line++;
				
				UpdateProgressSub(line, motLines);
			}
			
			readAll = sr.EndOfStream;
			sr.Close();
			
			// A DONE received while streaming ends the transfer, and its code decides the outcome.
			if(doneResult != Result.Undefine){
				return CheckDoneResult();
			}
			
			// The last chunk gets no ACK wait; the DONE awaited by CheckDoneResult confirms it.
			if(sb.Length != 0)
				Send(sb.ToString());
			
			// The loop stopped early because of a send error or a nonzero ACK.
			if(!readAll)
				return result;
			
			return CheckDoneResult();
		}
		
		int CommandVerify()
		{
			response = "VERIFY";
			result = Result.Undefine;
			doneResult = Result.Undefine;
			Send("verify");
			return CheckResult();
		}
		
		int CommandComplete()
		{
			response = "CPL";
			result = Result.Undefine;
			Send("cpl");
			return CheckResult();
		}
		
		/// <summary>
		/// Sends the restart command and closes the port on a second thread. If the close takes
		/// longer than 2 s, that thread is aborted. Otherwise it waits 1 s and polls up to 30 s for
		/// the port to reappear, then reconnects.
		/// </summary>
		int Restart()
		{
			Send("NVS NovaFW");
			
			Thread th = new Thread(
				() => {
					Disconnect(true);
				});
			th.Start();
			
			for(int i=0; i<waitTime; i++){
				if(!th.IsAlive)
					break;
				Thread.Sleep(waitInterval);
			}
			
			if(th.IsAlive){
				result = Result.ConnectErr;
				ShowLine(LogMessage.BootloaderNoResponse);
				th.Abort();
				return result;
			}
			
			Thread.Sleep(1000);
			for(int i=0; i<300; i++){
				Thread.Sleep(100);
				if(Exists){
					break;
				}
			}
			
			if(Connect() != 0){
				return Result.ConnectErr;
			}
			
			return Result.OK;
		}
		
		public void DoUpdate()
		{
			bool forceBoot = false;
			
			SetProgress(0);
			
			if(!File.Exists(motFile)){
				ShowLine(string.Format(LogMessage.MotNotExist, motFile));
				
				return;
			}
			
			ShowLine(LogMessage.Connecting);
			if(Connect() == 0){
				ShowLine(LogMessage.Connect);
				
				// A restart uses one retry, and the loop then sends NVC again to the restarted
				// board. Only a timeout retries without a restart.
				for(int i=0; i<retry; i++){
					if(CommandNVC() == 0)
						break;
					
					
					if(result==Result.InvokeRequired){
						forceBoot = true;
						
						SetProgress(3);
						if(Restart() == 0){
							continue;
						}
						break;
					}else if(result != Result.Timeout)
						break;
				}
				
				if(result != Result.OK){
					if(result == Result.Timeout){
						if(forceBoot){
							ShowLine(LogMessage.BootloaderNoResponse);
						}else{
							ShowLine(LogMessage.FWUNoResponse);
						}
					}
					
					goto Err;
				}
				
				// Device PROGRESS lines during erase map into 5–10. Writing maps into 10–54 and
				// verifying into 54–99.
				SetProgress(5, 10);
				
				if(RepeatCommand(CommandInfo) != Result.OK)
					goto Err;
				
				if(CheckMot() != Result.OK)
					goto Err;
				
				ShowLine(LogMessage.Erasing);
				if(RepeatCommand(CommandErase) != Result.OK)
					goto Err;
				if(CheckDoneResult() != Result.OK)
					goto Err;
				
				SetProgress(10, 54);
				
				ShowLine(LogMessage.Writing);
				if(RepeatCommand(CommandWrite) != Result.OK)
					goto Err;
				
				// The third token of the WRITE reply, when present, sets the chunk size; for
				// example, "WRITE 0 256" gives 256.
				if(resultArgs.Length >= 3){
					sendSize = Math.Max(64, strtol(resultArgs[2]));
				}
				if(SendMot() != Result.OK)
					goto Err;
				
				SetProgress(54, 99);
				
				ShowLine(LogMessage.Verifying);
				if(RepeatCommand(CommandVerify) != Result.OK)
					goto Err;
				if(resultArgs.Length >= 3){
					sendSize = Math.Max(64, strtol(resultArgs[2]));
				}
				// Verification sends the same file again, and the device compares it with what it
				// wrote.
				if(SendMot() != Result.OK)
					goto Err;
				if(RepeatCommand(CommandComplete) != Result.OK)
					goto Err;
				
				Disconnect();
				UpdateProgress(100);
				ShowLine(LogMessage.Complete);
				
				return;
			}
			
Err:
			Disconnect();
			Thread.Sleep(1);
			ShowLine(LogMessage.AbortSession);
			return;
		}
	}
}
