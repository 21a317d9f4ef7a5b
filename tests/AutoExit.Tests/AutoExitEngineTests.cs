using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;
using Microsoft.HomeServer.HomeServerConsoleTab.AutoExit;
using Microsoft.Win32;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace AutoExit.Tests
{
	/// <summary>The AutoExit sender against loopback listeners, with the ports in a registry of the test's own.</summary>
	public class AutoExitEngineTests
	{
		static AutoExitEngineTests()
		{
			Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), "autoexit-tests-" + Guid.NewGuid().ToString("N")));
		}

		private static void Set(string name, object value)
		{
			using (RegistryKey k = Registry.LocalMachine.CreateSubKey("SOFTWARE\\TelraRen\\AutoExit"))
				k.SetValue(name, value);
		}

		/// <summary>A TCP listener on a free loopback port that answers once and returns what it received.</summary>
		private static Task<string> Listen(string portName)
		{
			var listener = new TcpListener(IPAddress.Loopback, 0);
			listener.Start();
			Set(portName, ((IPEndPoint)listener.LocalEndpoint).Port);
			return Task.Run(() =>
			{
				using (TcpClient client = listener.AcceptTcpClient())
				using (var reader = new StreamReader(client.GetStream(), Encoding.UTF8))
				{
					string line = reader.ReadLine();
					client.GetStream().Write(Encoding.UTF8.GetBytes("OK"), 0, 2);
					listener.Stop();
					return line;
				}
			});
		}

		[Fact]
		public void ActionArrivesAsTheActLineWithItsMappedType()
		{
			Task<string> received = Listen("Port");
			var info = new AutoExitShutdownInfo { Machine = "127.0.0.1", ShutdownMethod = AutoExitShutdownMethod.Shutdown };
			Assert.Equal(0, new AutoExitEngine().SendActionToClient(info));
			Assert.True(received.Wait(10000));
			Assert.Equal("ACT|1|2|Shutting down via TelraRen AutoExit!|30|80040001|Shutting down via TelraRen AutoExit!|username|password|0||", received.Result);
		}

		[Fact]
		public void MessageGoesToTheTrayPort()
		{
			Task<string> received = Listen("PortTray");
			var info = new AutoExitShutdownInfo { Machine = "127.0.0.1", ShutdownMethod = AutoExitShutdownMethod.Message };
			Assert.Equal(0, new AutoExitEngine().SendMessageToClient(info, "Dinner is ready"));
			Assert.True(received.Wait(10000));
			Assert.Equal("MSG|1|14|Dinner is ready|10|0|", received.Result);
		}

		[Fact]
		public void UnhandledMethodsThrowAndAnUnreachableClientGivesAnErrorCode()
		{
			var engine = new AutoExitEngine();
			Assert.Throws<ArgumentException>(() => engine.SendMessageToClient(new AutoExitShutdownInfo { Machine = "127.0.0.1", ShutdownMethod = AutoExitShutdownMethod.Reboot }, "x"));
			Assert.Throws<ArgumentException>(() => engine.SendActionToClient(new AutoExitShutdownInfo { Machine = "127.0.0.1", ShutdownMethod = (AutoExitShutdownMethod)99 }));
			var unused = new TcpListener(IPAddress.Loopback, 0);
			unused.Start();
			int port = ((IPEndPoint)unused.LocalEndpoint).Port;
			unused.Stop();
			Set("Port", port);
			Assert.Equal(998, engine.SendActionToClient(new AutoExitShutdownInfo { Machine = "127.0.0.1", ShutdownMethod = AutoExitShutdownMethod.Reboot }));
			Assert.Equal(998, engine.SendActionToClient(new AutoExitShutdownInfo { Machine = "not-an-address", ShutdownMethod = AutoExitShutdownMethod.Reboot }));
		}

		[Fact]
		public void WakeOnLanSendsTheMagicPacketToTheSetAddress()
		{
			using (var udp = new UdpClient(new IPEndPoint(IPAddress.Loopback, 0)))
			{
				Set("WOLAddress", "127.0.0.1");
				udp.Client.ReceiveTimeout = 10000;
				var info = new AutoExitShutdownInfo { Machine = "00:1A:2b:3C:4d:5E", ShutdownMethod = AutoExitShutdownMethod.WakeOnLan, Reserved = ((IPEndPoint)udp.Client.LocalEndPoint).Port };
				Assert.Equal(0, new AutoExitEngine().SendActionToClient(info));
				IPEndPoint from = null;
				byte[] packet = udp.Receive(ref from);
				Assert.Equal(102, packet.Length);
				Assert.Equal(new byte[] { 0xFF, 0xFF, 0xFF, 0xFF, 0xFF, 0xFF }, packet.Take(6));
				for (int i = 6; i < 102; i += 6)
					Assert.Equal(new byte[] { 0x00, 0x1A, 0x2B, 0x3C, 0x4D, 0x5E }, packet.Skip(i).Take(6));
			}
		}
	}
}
