using System;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using TelraRen.Communication;

namespace Microsoft.HomeServer.HomeServerConsoleTab.AutoExit
{
	#region Shutdown related class
	public class AutoExitShutdownInfo
	{
		public AutoExitShutdownMethod ShutdownMethod;
		public string Machine;
		public int Reserved;
		public string Reserved2;
	}
	#endregion

	public class AutoExitEngine
	{
		#region Internal struct
		// Summary:
		//     Lists the reasons a shutdown may occur in a server operating system.
		[Flags]
		private enum ShutdownReason : uint
		{
			// Summary:
			//     The application that is causing the shutdown, for example, rundll32.exe,
			//     is not responding.
			MajorApplication = 262144U,
			// Summary:
			//     A hardware failure (for example, a bad controller) is causing the shutdown
			//     or halt.
			MajorHardware = 65536U,
			// Summary:
			//     The application programming interface (API) that initiated the shutdown
			//     has a problem.
			MajorLegacyApi = 458752U,
			// Summary:
			//     An operating system failure is causing the shutdown or halt. Causes that
			//     are not related to resource depletion or a technical problem with an installed
			//     program typically belong to this category. The difference between OS
			//     and OTHER is that OTHER is used on occasions when the cause is unclear.
			MajorOperatingSystem = 131072U,
			// Summary:
			//     There is no major reason specified (OTHER).
			MajorOther = 0U,
			// Summary:
			//     A power failure is causing the shutdown.
			MajorPower = 393216U,
			// Summary:
			//     A software failure is causing the shutdown, for example, a buggy driver.
			MajorSoftware = 196608U,
			// Summary:
			//     Hardware that is not related to the computer, such as something with hardware
			//     substitution (escrow), is causing the shutdown.
			MajorSystem = 327680U,
			// Summary:
			//     There is a stop error (also known as a kernel-mode error, exception, or
			//     fatal system error).
			MinorBlueScreen = 15U,
			// Summary:
			//     A planned event occurred requiring the power cord to be unplugged, for
			//     example, for building maintenance.
			MinorCordUnplugged = 11U,
			// Summary:
			//     A disk that is causing it to stop responding is disabling the server.
			MinorDisk = 7U,
			// Summary:
			//     A temperature that is too cold or too hot is causing the operating system
			//     to shut down.
			MinorEnvironment = 12U,
			// Summary:
			//     A driver that is causing the system to stop responding is disabling the
			//     server.
			MinorHardwareDriver = 13U,
			// Summary:
			//     A hotfix is being applied.
			MinorHotfix = 17U,
			// Summary:
			//     An error is causing the system to stop responding.
			MinorHung = 5U,
			// Summary:
			//     An installation is taking place.
			MinorInstallation = 2U,
			// Summary:
			//     Maintenance is being performed.
			MinorMaintenance = 1U,
			// Summary:
			//     The MMC (Microsoft Management Console) is causing the operating system
			//     to stop responding.
			MinorMMC = 25U,
			// Summary:
			//     Network connectivity was lost; for example, a cable became unplugged.
			MinorNetworkConnectivity = 20U,
			// Summary:
			//     A faulty network card is disabling the server.
			MinorNetworkCard = 9U,
			// Summary:
			//     There is no minor reason specified (OTHER).
			MinorOther = 0U,
			// Summary:
			//     An unknown device driver is causing the operating system to stop responding.
			MinorOtherDriver = 14U,
			// Summary:
			//     The power supply is faulty.
			MinorPowerSupply = 10U,
			// Summary:
			//     A CPU failure or problem is occurring on the system.
			MinorProcessor = 8U,
			// Summary:
			//     A reconfiguration is being performed.
			MinorReconfig = 4U,
			// Summary:
			//     A security issue is causing the server to stop responding.
			MinorSecurity = 19U,
			// Summary:
			//     A security update is being applied.
			MinorSecurityFix = 18U,
			// Summary:
			//     A security update is being uninstalled.
			MinorSecurityFixUninstall = 24U,
			// Summary:
			//     A service pack is being applied.
			MinorServicePack = 16U,
			// Summary:
			//     A service pack is being uninstalled.
			MinorServicePackUninstall = 22U,
			// Summary:
			//     A Terminal Services session causing the server to stop responding.
			MinorTermSrv = 32U,
			// Summary:
			//     The software stopped responding; this occurs when the software is no longer
			//     able to continue installed operations, but no failure is generated that
			//     is supported by another category.
			MinorUnstable = 6U,
			// Summary:
			//     An upgrade is being performed.
			MinorUpgrade = 3U,
			// Summary:
			//     WMI (Windows Management Instrumentation) is causing the operating system
			//     to stop responding.
			MinorWMI = 21U,
			// Summary:
			//     The shutdown was initiated by the user, rather than the system. This category
			//     is valid only in Windows XP.
			FlagUserDefined = 1073741824U,
			// Summary:
			//     The shutdown was planned by an administrator or a managed object. This
			//     category is valid only in Windows XP.
			FlagPlanned = 2147483648U,
		}
		private struct LowLevelShutdownInfo
		{
			public int shutdownmethod;
			public string machine;
			public int reserved;
			public string warningmessage;
			public string reserved2;
		}
		#endregion

		#region Fields

		private const string WarningMessage = "via TelraRen AutoExit!";
		private const string module = "aeserverapi";
		private AESender tcpSender;
		private MessageType m_messageType;
		private LowLevelShutdownInfo m_ShutdownInfo;
		#endregion

		#region Private methods

		private void _Connect(string ipAddress, int port)
		{
			Utility.WriteToLog(LogType.Message, module, "  Connect", string.Format("Try to connect to {0} on port {1}.", ipAddress, port));
			if (IPAddress.TryParse(ipAddress, out var _))
			{
				Utility.WriteToLog(LogType.Message, module, "  Connect", "IP ok:" + ipAddress);
				if (port < 0 || port > 65536)
				{
					port = AEProtocol.PortService;
				}
				Utility.WriteToLog(LogType.Message, module, "  Connect", "Port ok:" + port);
				tcpSender = new AESender(ipAddress, port);
				if (tcpSender == null)
				{
					Utility.WriteToLog(LogType.Message, module, "  Connect", "The tcpsender==null!!!");
				}
				else
				{
					tcpSender.OnConnect += tcpSender_OnConnect;
					tcpSender.OnDisconnect += tcpSender_OnDisconnect;
					tcpSender.OnError += tcpSender_OnError;
					tcpSender.OnReceived += tcpSender_OnReceived;
					tcpSender.OnSent += tcpSender_OnSend;

					//start to connect
					Utility.WriteToLog(LogType.Message, module, "  Connect", "Now connect...");
					tcpSender.Connect();
				}
			}
			else
			{
				throw new ArgumentException(string.Format("IP invalid:{0}", ipAddress));
			}
			Utility.WriteToLog(LogType.Message, module, "  Connect", "Connect exit...");
		}

		private void _Disconnect()
		{
			try
			{
				Utility.WriteToLog(LogType.Message, module, "Disconnect", "Disconnect...");
				tcpSender.Disconnect();
				Utility.WriteToLog(LogType.Message, module, "Disconnect", "Disconnect exit...");
			}
			catch (Exception ex)
			{
				Utility.WriteToLog(LogType.Error, module, "Disconnect", ex.Message);
			}
		}

		private int _SendAction(LowLevelShutdownInfo lowlevelShutdownInfo)
		{
			try
			{
				int num = Utility.ReadIntFromRegistry("SOFTWARE\\TelraRen\\AutoExit", "Port", AEProtocol.PortService);
				Utility.WriteToLog(LogType.Message, module, "SendAction", string.Format("Remote>Send to port:{0}", num));
				m_messageType = MessageType.Action;
				if (lowlevelShutdownInfo.shutdownmethod == 14 || lowlevelShutdownInfo.shutdownmethod == 0 || lowlevelShutdownInfo.shutdownmethod == 1 || lowlevelShutdownInfo.shutdownmethod == 9)
				{
					//message, logoff or lock will be sent to agent
					num = Utility.ReadIntFromRegistry("SOFTWARE\\TelraRen\\AutoExit", "PortTray", AEProtocol.PortTray);
					m_messageType = MessageType.Message;
				}
				m_ShutdownInfo = lowlevelShutdownInfo;

				Utility.WriteToLog(LogType.Message, module, "SendAction", string.Format("Try to connect to machine {0} on port {1}", lowlevelShutdownInfo.machine, num));
				_Connect(lowlevelShutdownInfo.machine, num);
				Utility.WriteToLog(LogType.Message, module, "SendAction", "Trying to connect finished");

				return 0;
			}
			catch (Exception ex)
			{
				Utility.WriteToLog(LogType.Error, module, "SendAction", ex.Message + ",Stack:" + ex.StackTrace);
				return 998;//unknow error
			}
		}

		private void tcpSender_OnConnect(Socket socket)
		{
			try
			{
				Thread.Sleep(1000);
				Utility.WriteToLog(LogType.Message, module, "OnConnect", "Connected");
				if (m_messageType == MessageType.Action)
				{
					Utility.WriteToLog(LogType.Message, module, "OnConnect", "MessageType.Action");
					AEMessage aemessage = new AEMessage();

					aemessage.Version = AEProtocol.Version;
					aemessage.ShutdownType = m_ShutdownInfo.shutdownmethod;
					aemessage.MessageText = m_ShutdownInfo.warningmessage.Replace("||", string.Empty);
					aemessage.MessageTimeout = 30;
					aemessage.ReasonCode = 80040001;
					aemessage.ReasonText = m_ShutdownInfo.warningmessage;
					aemessage.UserName = "username";
					aemessage.UserPassword = "password";
					aemessage.ExtraData = 0L;
					aemessage.ExtraData2 = string.Empty;

					Utility.WriteToLog(LogType.Message, module, "OnConnect", string.Format("Send data to:{0}", tcpSender.RemoteAddress));
					tcpSender.SendData($"{AEProtocol.Act}{AEProtocol.Sep}{aemessage.Version}{AEProtocol.Sep}{aemessage.ShutdownType}{AEProtocol.Sep}{aemessage.MessageText}{AEProtocol.Sep}{aemessage.MessageTimeout}{AEProtocol.Sep}{aemessage.ReasonCode}{AEProtocol.Sep}{aemessage.ReasonText}{AEProtocol.Sep}{aemessage.UserName}{AEProtocol.Sep}{aemessage.UserPassword}{AEProtocol.Sep}{aemessage.ExtraData}{AEProtocol.Sep}{aemessage.ExtraData2}{AEProtocol.Sep}{AEProtocol.Eot}");
					Utility.WriteToLog(LogType.Message, module, "OnConnect", "Finished sending data");
				}
				else if (m_messageType == MessageType.Message)
				{
					Utility.WriteToLog(LogType.Message, module, "OnConnect", "MessageType.Message");
					Utility.WriteToLog(LogType.Message, module, "OnConnect", "Send data");
					tcpSender.SendData($"{AEProtocol.Msg}{AEProtocol.Sep}{AEProtocol.Version}{AEProtocol.Sep}{14}{AEProtocol.Sep}{m_ShutdownInfo.warningmessage.Replace("||", string.Empty)}{AEProtocol.Sep}{10}{AEProtocol.Sep}{0}{AEProtocol.Sep}{AEProtocol.Eot}");
					Utility.WriteToLog(LogType.Message, module, "OnConnect", "Finished sending data");
				}
			}
			catch (Exception ex)
			{
				Utility.WriteToLog(LogType.Error, module, "OnConnect", ex.Message);
			}
		}

		private void tcpSender_OnDisconnect(Socket socket)
		{
			Utility.WriteToLog(LogType.Message, module, "OnDisconnect", "Disconnected");
		}

		private void tcpSender_OnError(string errorMessage, Socket socket, int errorCode)
		{
			throw new Exception(errorMessage);
		}

		private void tcpSender_OnReceived(Socket socket)
		{
			try
			{
				Utility.WriteToLog(LogType.Message, module, "OnReceived", string.Format("Received:{0}", tcpSender.DataReceived));
				_Disconnect();
			}
			catch (Exception ex)
			{
				Utility.WriteToLog(LogType.Error, module, "OnReceived", ex.Message);
			}
		}

		private void tcpSender_OnSend(Socket socket)
		{
			Utility.WriteToLog(LogType.Message, module, "OnSend", string.Format("Sent:{0}", tcpSender.DataSent));
		}

		#endregion

		#region Public methods

		public int SendActionToClient(AutoExitShutdownInfo shutdownInfo)
		{
			LowLevelShutdownInfo lowlevelShutdownInfo = new LowLevelShutdownInfo();
			lowlevelShutdownInfo.machine = shutdownInfo.Machine;
			lowlevelShutdownInfo.reserved = shutdownInfo.Reserved;
			lowlevelShutdownInfo.reserved2 = shutdownInfo.Reserved2;

			if (shutdownInfo.ShutdownMethod == AutoExitShutdownMethod.Shutdown)
			{
				lowlevelShutdownInfo.warningmessage = string.Format(LanguageResources.GetString("ShuttingDown2", "Shutting down {0}"), WarningMessage);
				lowlevelShutdownInfo.shutdownmethod = 2;
				return _SendAction(lowlevelShutdownInfo);
			}
			else if (shutdownInfo.ShutdownMethod == AutoExitShutdownMethod.ShutdownForce)
			{
				lowlevelShutdownInfo.warningmessage = string.Format(LanguageResources.GetString("ShuttingDownForce", "Shutting down with force {0}"), WarningMessage);
				lowlevelShutdownInfo.shutdownmethod = 3;
				return _SendAction(lowlevelShutdownInfo);
			}
			else if (shutdownInfo.ShutdownMethod == AutoExitShutdownMethod.Reboot)
			{
				lowlevelShutdownInfo.warningmessage = string.Format(LanguageResources.GetString("Rebooting2", "Rebooting {0}"), WarningMessage);
				lowlevelShutdownInfo.shutdownmethod = 4;
				return _SendAction(lowlevelShutdownInfo);
			}
			else if (shutdownInfo.ShutdownMethod == AutoExitShutdownMethod.RebootForce)
			{
				lowlevelShutdownInfo.warningmessage = string.Format(LanguageResources.GetString("RebootingForce", "Rebooting with force {0}"), WarningMessage);
				lowlevelShutdownInfo.shutdownmethod = 5;
				return _SendAction(lowlevelShutdownInfo);
			}
			else if (shutdownInfo.ShutdownMethod == AutoExitShutdownMethod.Message)
			{
				lowlevelShutdownInfo.warningmessage = string.Format(LanguageResources.GetString("SendingMessage", "Sending a message {0}"), WarningMessage);
				lowlevelShutdownInfo.shutdownmethod = 14;
				return _SendAction(lowlevelShutdownInfo);
			}
			else if (shutdownInfo.ShutdownMethod == AutoExitShutdownMethod.Suspend)
			{
				lowlevelShutdownInfo.warningmessage = string.Format(LanguageResources.GetString("Sleeping2", "Going into sleep mode {0}"), WarningMessage);
				lowlevelShutdownInfo.shutdownmethod = 11;
				return _SendAction(lowlevelShutdownInfo);
			}
			else if (shutdownInfo.ShutdownMethod == AutoExitShutdownMethod.SuspendForce)
			{
				lowlevelShutdownInfo.warningmessage = string.Format(LanguageResources.GetString("SleepingForce", "Going into sleep mode with force {0}"), WarningMessage);
				lowlevelShutdownInfo.shutdownmethod = 17;
				return _SendAction(lowlevelShutdownInfo);
			}
			else if (shutdownInfo.ShutdownMethod == AutoExitShutdownMethod.Hibernate)
			{
				lowlevelShutdownInfo.warningmessage = string.Format(LanguageResources.GetString("Hibernating2", "Going into hibernation mode {0}"), WarningMessage);
				lowlevelShutdownInfo.shutdownmethod = 8;
				return _SendAction(lowlevelShutdownInfo);
			}
			else if (shutdownInfo.ShutdownMethod == AutoExitShutdownMethod.HibernateForce)
			{
				lowlevelShutdownInfo.warningmessage = string.Format(LanguageResources.GetString("HibernatingForce", "Going into hibernation mode with force {0}"), WarningMessage);
				lowlevelShutdownInfo.shutdownmethod = 16;
				return _SendAction(lowlevelShutdownInfo);
			}
			else if (shutdownInfo.ShutdownMethod == AutoExitShutdownMethod.LogOff)
			{
				lowlevelShutdownInfo.warningmessage = string.Format(LanguageResources.GetString("LoggingOff2", "Logging off {0}"), WarningMessage);
				lowlevelShutdownInfo.shutdownmethod = 0;
				return _SendAction(lowlevelShutdownInfo);
			}
			else if (shutdownInfo.ShutdownMethod == AutoExitShutdownMethod.LogOffForce)
			{
				lowlevelShutdownInfo.warningmessage = string.Format(LanguageResources.GetString("LoggingOffForce", "Logging off via force {0}"), WarningMessage);
				lowlevelShutdownInfo.shutdownmethod = 1;
				return _SendAction(lowlevelShutdownInfo);
			}
			else if (shutdownInfo.ShutdownMethod == AutoExitShutdownMethod.LockWorkstation)
			{
				lowlevelShutdownInfo.warningmessage = string.Format(LanguageResources.GetString("LockingWorkstation2", "Locking the workstation {0}"), WarningMessage);
				lowlevelShutdownInfo.shutdownmethod = 9;
				return _SendAction(lowlevelShutdownInfo);
			}
			else if (shutdownInfo.ShutdownMethod == AutoExitShutdownMethod.WakeOnLan)
			{
				WOL.SendWOLPacket(shutdownInfo.Machine, shutdownInfo.Reserved);
				return 0;
			}
			throw new ArgumentException(string.Format("The ShutdownMethod '{0}' is not supported!", shutdownInfo.ShutdownMethod));
		}

		public int SendMessageToClient(AutoExitShutdownInfo shutdownInfo, string message)
		{
			if (shutdownInfo.ShutdownMethod == AutoExitShutdownMethod.Message)
			{
				LowLevelShutdownInfo lowlevelShutdownInfo = new LowLevelShutdownInfo();
				lowlevelShutdownInfo.machine = shutdownInfo.Machine;
				lowlevelShutdownInfo.reserved = shutdownInfo.Reserved;
				lowlevelShutdownInfo.reserved2 = shutdownInfo.Reserved2;

				lowlevelShutdownInfo.shutdownmethod = 14;
				lowlevelShutdownInfo.warningmessage = message;
				return _SendAction(lowlevelShutdownInfo);
			}
			throw new ArgumentException(string.Format("The ShutdownMethod '{0}' is not supported!", shutdownInfo.ShutdownMethod));
		}
		#endregion

	}

	[Serializable]
	public enum AutoExitShutdownMethod
	{
		LogOff,
		LogOffForce,
		
		Shutdown,
		ShutdownForce,

		Reboot,
		RebootForce,

		Hibernate,
		HibernateForce,

		Suspend,
		SuspendForce,

		LockWorkstation,

		Message,
		WakeOnLan
	}
}
