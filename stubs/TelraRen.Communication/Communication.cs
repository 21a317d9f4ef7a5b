// Stand-in for AutoExit's communication library (TelraRen.Communication): the protocol constants, a TCP
// sender, logging, the registry read, language strings and a wake-on-LAN magic packet.
using System;
using System.Diagnostics;
using System.Globalization;
using System.Net;
using System.Net.Sockets;
using System.Text;
using Microsoft.Win32;

namespace TelraRen.Communication
{
	public enum MessageType { Action, Message }

	public enum LogType { Message, Error }

	/// <summary>The AutoExit wire protocol: fields joined by Sep, ended by Eot.</summary>
	public static class AEProtocol
	{
		public const int PortService = 4510;
		public const int PortTray = 4511;
		public const int Version = 1;
		public const string Act = "ACT";
		public const string Msg = "MSG";
		public const string Sep = "|";
		public const string Eot = "\r\n";
	}

	public class AEMessage
	{
		public int Version;
		public int ShutdownType;
		public string MessageText;
		public int MessageTimeout;
		public int ReasonCode;
		public string ReasonText;
		public string UserName;
		public string UserPassword;
		public long ExtraData;
		public string ExtraData2;
	}

	public delegate void SocketEventHandler(Socket socket);

	public delegate void SocketErrorHandler(string errorMessage, Socket socket, int errorCode);

	/// <summary>
	/// A TCP client that raises its events on the caller's thread: Connect raises OnConnect (where the
	/// caller sends), then OnReceived for the peer's answer, then OnDisconnect; a failure raises OnError.
	/// </summary>
	public class AESender
	{
		private readonly string ipAddress;
		private readonly int port;
		private Socket socket;

		public event SocketEventHandler OnConnect;
		public event SocketEventHandler OnDisconnect;
		public event SocketErrorHandler OnError;
		public event SocketEventHandler OnReceived;
		public event SocketEventHandler OnSent;

		public string RemoteAddress { get; private set; }
		public string DataReceived { get; private set; }
		public string DataSent { get; private set; }

		public AESender(string ipAddress, int port)
		{
			this.ipAddress = ipAddress;
			this.port = port;
		}

		public void Connect()
		{
			try
			{
				socket = new Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp) { ReceiveTimeout = 5000, SendTimeout = 5000 };
				socket.Connect(IPAddress.Parse(ipAddress), port);
				RemoteAddress = socket.RemoteEndPoint.ToString();
			}
			catch (SocketException ex)
			{
				OnError?.Invoke(ex.Message, socket, ex.ErrorCode);
				return;
			}
			OnConnect?.Invoke(socket);
			if (socket == null)
				return;
			try
			{
				var buffer = new byte[4096];
				int n = socket.Receive(buffer);
				if (n > 0)
				{
					DataReceived = Encoding.UTF8.GetString(buffer, 0, n);
					OnReceived?.Invoke(socket);
				}
			}
			catch (SocketException)
			{
				// no answer within the time-out: the peer took the data without replying
			}
			Disconnect();
		}

		public void Disconnect()
		{
			if (socket == null)
				return;
			Socket s = socket;
			socket = null;
			try { s.Shutdown(SocketShutdown.Both); } catch (SocketException) { }
			s.Close();
			OnDisconnect?.Invoke(s);
		}

		public void SendData(string data)
		{
			try
			{
				socket.Send(Encoding.UTF8.GetBytes(data));
				DataSent = data;
			}
			catch (SocketException ex)
			{
				OnError?.Invoke(ex.Message, socket, ex.ErrorCode);
				return;
			}
			OnSent?.Invoke(socket);
		}
	}

	public static class Utility
	{
		public static void WriteToLog(LogType type, string module, string function, string message)
		{
			Trace.WriteLine(string.Format(CultureInfo.InvariantCulture, "{0:s} {1} {2}.{3}: {4}", DateTime.Now, type, module, function.Trim(), message));
		}

		/// <summary>An integer value under HKEY_LOCAL_MACHINE, or the default where the key or value is missing.</summary>
		public static int ReadIntFromRegistry(string key, string name, int defaultValue)
		{
			object value = ReadFromRegistry(key, name);
			return value == null ? defaultValue : Convert.ToInt32(value, CultureInfo.InvariantCulture);
		}

		internal static object ReadFromRegistry(string key, string name)
		{
			using (RegistryKey k = Registry.LocalMachine.OpenSubKey(key))
				return k?.GetValue(name);
		}
	}

	/// <summary>The user's language strings; this stand-in has no translations and gives the default text.</summary>
	public static class LanguageResources
	{
		public static string GetString(string key, string defaultText)
		{
			return defaultText;
		}
	}

	public static class WOL
	{
		/// <summary>
		/// Sends the magic packet (six 0xFF bytes, then the MAC sixteen times) over UDP to the address
		/// that HKLM\SOFTWARE\TelraRen\AutoExit\WOLAddress names.
		/// </summary>
		public static void SendWOLPacket(string macAddress, int port)
		{
			string hex = macAddress.Replace(":", "").Replace("-", "");
			if (hex.Length != 12)
				throw new ArgumentException("Not a MAC address: " + macAddress);
			var packet = new byte[102];
			for (int i = 0; i < 6; i++)
				packet[i] = 0xFF;
			for (int i = 6; i < packet.Length; i++)
				packet[i] = byte.Parse(hex.Substring((i - 6) % 6 * 2, 2), NumberStyles.HexNumber);
			object address = Utility.ReadFromRegistry("SOFTWARE\\TelraRen\\AutoExit", "WOLAddress");
			if (address == null)
				throw new InvalidOperationException("No wake-on-LAN address is set.");
			using (var udp = new UdpClient())
			{
				udp.EnableBroadcast = true;
				udp.Send(packet, packet.Length, new IPEndPoint(IPAddress.Parse((string)address), port));
			}
			Utility.WriteToLog(LogType.Message, "wol", "SendWOLPacket", "Sent to " + macAddress);
		}
	}
}
