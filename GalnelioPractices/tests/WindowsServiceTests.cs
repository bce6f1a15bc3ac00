/*
 * Checks that WindowsService<T> opens the host of its service in OnStart, closes it in OnStop, and
 * can open it again after a stop. EchoWindowsService makes the protected OnStart and OnStop
 * callable from the test. Listens finds out by a TCP connection whether anything accepts
 * connections on the port.
 */
using System.Diagnostics;
using System.Net.Sockets;
using System.ServiceModel;
using System.Threading;
using Galnelio.Practices.winservice;
using Xunit;

namespace Galnelio.Practices.Tests
{
    // The endpoint of EchoService comes from App.config, as WindowsService<T> reads it.
    [ServiceContract]
    public interface IEcho
    {
        [OperationContract]
        string Echo(string p_Text);
    }

    public class EchoService : IEcho
    {
        public string Echo(string p_Text)
        {
            return p_Text;
        }
    }

    public class WindowsServiceTests
    {
        private class EchoWindowsService : WindowsService<EchoService>
        {
            public EchoWindowsService() : base("EchoService", 0.1) { }

            public void CallOnStart() { OnStart(new string[0]); }

            public void CallOnStop() { OnStop(); }
        }

        private static bool Listens(bool p_Expected)
        {
            // Listens polls every 50 ms for up to 5 s until the state matches p_Expected. It
            // returns the last state seen, so a timeout makes the assert fail.
            var stopwatch = Stopwatch.StartNew();
            while (true)
            {
                bool listens;
                try
                {
                    // A connection that succeeds means the port is listening, and the client is
                    // disposed right away.
                    using (new TcpClient("localhost", 48531)) listens = true;
                }
                catch (SocketException)
                {
                    listens = false;
                }
                if (listens == p_Expected || stopwatch.ElapsedMilliseconds > 5000)
                    return listens;
                Thread.Sleep(50);
            }
        }

        [Fact]
        public void Stop_ClosesTheHostAndStartOpensItAgain()
        {
            using (var service = new EchoWindowsService())
            {
                service.CallOnStart();
                Assert.True(Listens(true));

                service.CallOnStop();
                Assert.False(Listens(false));

                service.CallOnStart();
                Assert.True(Listens(true));
                service.CallOnStop();
            }
        }
    }
}
