namespace MDFWUpdate.Properties
{
	using System;
	
	/// <summary>The log messages of the updater, read from LogMessage.resx.</summary>
	[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
	[global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
	public class LogMessage {
		
		private static global::System.Resources.ResourceManager resourceMan;
		
		private static global::System.Globalization.CultureInfo resourceCulture;
		
		internal LogMessage() {
		}
		
		internal static global::System.Resources.ResourceManager ResourceManager {
			get {
				if (object.ReferenceEquals(resourceMan, null)) {
					resourceMan = new global::System.Resources.ResourceManager("MDFWUpdate.Properties.LogMessage", typeof(LogMessage).Assembly);
				}
				return resourceMan;
			}
		}
		
		internal static global::System.Globalization.CultureInfo Culture {
			get { return resourceCulture; }
			set { resourceCulture = value; }
		}

		public static string AbortSession {
			get { return ResourceManager.GetString("AbortSession", resourceCulture); }
		}

		public static string AlreadyFinished {
			get { return ResourceManager.GetString("AlreadyFinished", resourceCulture); }
		}

		public static string BootloaderNoResponse {
			get { return ResourceManager.GetString("BootloaderNoResponse", resourceCulture); }
		}

		public static string BootloaderNotReady {
			get { return ResourceManager.GetString("BootloaderNotReady", resourceCulture); }
		}

		public static string Complete {
			get { return ResourceManager.GetString("Complete", resourceCulture); }
		}

		public static string Connect {
			get { return ResourceManager.GetString("Connect", resourceCulture); }
		}

		public static string Connecting {
			get { return ResourceManager.GetString("Connecting", resourceCulture); }
		}

		public static string Erasing {
			get { return ResourceManager.GetString("Erasing", resourceCulture); }
		}

		public static string FWUNoResponse {
			get { return ResourceManager.GetString("FWUNoResponse", resourceCulture); }
		}

		public static string InvalidFile {
			get { return ResourceManager.GetString("InvalidFile", resourceCulture); }
		}

		public static string LostConnection {
			get { return ResourceManager.GetString("LostConnection", resourceCulture); }
		}

		public static string MotNotExist {
			get { return ResourceManager.GetString("MotNotExist", resourceCulture); }
		}

		public static string OutOfRange {
			get { return ResourceManager.GetString("OutOfRange", resourceCulture); }
		}

		public static string SessionError {
			get { return ResourceManager.GetString("SessionError", resourceCulture); }
		}

		public static string Timeout {
			get { return ResourceManager.GetString("Timeout", resourceCulture); }
		}

		public static string VerifyError {
			get { return ResourceManager.GetString("VerifyError", resourceCulture); }
		}

		public static string Verifying {
			get { return ResourceManager.GetString("Verifying", resourceCulture); }
		}

		public static string Writing {
			get { return ResourceManager.GetString("Writing", resourceCulture); }
		}
	}
}
