/*
 * Runs the S5Lan wrapper against one controller process shared by every test through the xUnit
 * class fixture. Most tests open their own connection with Opened, write values through one
 * overload, and read them back through another to check both the result codes and how values are
 * laid out on the controller. The remaining tests check the local buffer check, errors reported by
 * the controller, and socket failures.
 */
using System.Net;
using System.Net.Sockets;
using Xunit;
using R = S5LanLnk.S5Lan.Result;

namespace S5LanLnk.Tests
{
    public class S5LanTests : IClassFixture<Controller>
    {
        private readonly uint Port;
        public S5LanTests(Controller Plc) { Port = Plc.Port; }

        private S5Lan Opened()
        {
            var Plc = new S5Lan();
            // Open returns the library handle, and any value of 0 or more means the connection
            // succeeded.
            Assert.True(Plc.Open("127.0.0.1", Port, 2000, 2000, 2000) >= 0);
            return Plc;
        }

        [Fact]
        public void OpenRefusesASecondOpenAndOpensAgainAfterClose()
        {
            var Plc = Opened();
            Assert.Equal(R.E_ALREADY_OPENED, Plc.Open("127.0.0.1", Port, 2000, 2000, 2000));
            // Close sets the handle to -1, so the second Close passes -1 to the library, which
            // answers E_SOCKERR. A new Open is allowed again after that.
            Assert.Equal(0, Plc.Close());
            Assert.Equal(R.E_SOCKERR, Plc.Close());
            Assert.True(Plc.Open("127.0.0.1", Port, 2000, 2000, 2000) >= 0);
            Assert.Equal(0, Plc.Close());
        }

        [Fact]
        public void BytesAreWrittenAndReadBack()
        {
            var Plc = Opened();
            byte[] Buf = new byte[4];
            Assert.Equal(0, Plc.Wr(S5Lan.DA.Merker, 0, 10, 4, new byte[] { 1, 0x41, 0x80, 255 }));
            Assert.Equal(0, Plc.Rd(S5Lan.DA.Merker, 0, 10, 4, Buf));
            Assert.Equal(new byte[] { 1, 0x41, 0x80, 255 }, Buf);
            char[] Chars = new char[3];
            // Three chars are written with Cnt 3 and come back as "Hi!", so the test expects each
            // char to travel as one byte.
            Assert.Equal(0, Plc.Wr(S5Lan.DA.Merker, 0, 20, 3, "Hi!".ToCharArray()));
            Assert.Equal(0, Plc.Rd(S5Lan.DA.Merker, 0, 20, 3, Chars));
            Assert.Equal("Hi!", new string(Chars));
            Plc.Close();
        }

        [Fact]
        public void WordsTravelHighByteFirstAndReadBackEqual()
        {
            var Plc = Opened();
            ushort[] Words = new ushort[2];
            short[] Shorts = new short[2];
            byte[] Bytes = new byte[2];
            ushort One = 0;
            short Neg = 0;
            Assert.Equal(0, Plc.Wr(S5Lan.DA.Eingang, 0, 0, (ushort)0x1234));
            // Reading the same place as two bytes gives 0x12 then 0x34, which shows that the word
            // is stored high byte first.
            Assert.Equal(0, Plc.Rd(S5Lan.DA.Eingang, 0, 0, 2, Bytes));
            Assert.Equal(new byte[] { 0x12, 0x34 }, Bytes);
            Assert.Equal(0, Plc.Rd(S5Lan.DA.Eingang, 0, 0, ref One));
            Assert.Equal(0x1234, One);
            Assert.Equal(0, Plc.Wr(S5Lan.DA.DB, 1, 3, 2, new ushort[] { 0xABCD, 7 }));
            Assert.Equal(0, Plc.Rd(S5Lan.DA.DB, 1, 3, 2, Words));
            Assert.Equal(new ushort[] { 0xABCD, 7 }, Words);
            Assert.Equal(0, Plc.Wr(S5Lan.DA.DX, 2, 0, 2, new short[] { -2, 300 }));
            Assert.Equal(0, Plc.Rd(S5Lan.DA.DX, 2, 0, 2, Shorts));
            Assert.Equal(new short[] { -2, 300 }, Shorts);
            Assert.Equal(0, Plc.Rd(S5Lan.DA.DX, 2, 0, ref Neg));
            Assert.Equal(-2, Neg);
            Plc.Close();
        }

        [Fact]
        public void DoubleWordsReadBackEqualAndTimersWidenOneWordEach()
        {
            var Plc = Opened();
            uint[] Buf = new uint[2];
            ushort[] Words = new ushort[4];
            uint One = 0;
            Assert.Equal(0, Plc.Wr(S5Lan.DA.DB, 1, 10, 0x11223344u));
            // Words has four elements, but Cnt is 2, so the last two keep their initial zeros. The
            // double word comes back as its high word 0x1122 followed by 0x3344.
            Assert.Equal(0, Plc.Rd(S5Lan.DA.DB, 1, 10, 2, Words));
            Assert.Equal(new ushort[] { 0x1122, 0x3344, 0, 0 }, Words);
            Assert.Equal(0, Plc.Rd(S5Lan.DA.DB, 1, 10, ref One));
            Assert.Equal(0x11223344u, One);
            Assert.Equal(0, Plc.Wr(S5Lan.DA.Ausgang, 0, 4, 2, new uint[] { 0xDEADBEEF, 5 }));
            Assert.Equal(0, Plc.Rd(S5Lan.DA.Ausgang, 0, 4, 2, Buf));
            Assert.Equal(new uint[] { 0xDEADBEEF, 5 }, Buf);
            Assert.Equal(0, Plc.Wr(S5Lan.DA.Timer, 0, 3, 2, new uint[] { 0x1234, 0x0042 }));
            // Each uint written to the timer area fills one timer word, so the four-word read
            // covers timers 3 to 6 and only the first two are set. Reading them as uint widens
            // each word again.
            Assert.Equal(0, Plc.Rd(S5Lan.DA.Timer, 0, 3, 4, Words));
            Assert.Equal(new ushort[] { 0x1234, 0x0042, 0, 0 }, Words);
            Assert.Equal(0, Plc.Rd(S5Lan.DA.Timer, 0, 3, 2, Buf));
            Assert.Equal(new uint[] { 0x1234, 0x0042 }, Buf);
            Plc.Close();
        }

        [Fact]
        public void IntsTakeTwoWordsEach()
        {
            var Plc = Opened();
            int[] Buf = new int[2];
            int One = 0;
            Assert.Equal(0, Plc.Wr(S5Lan.DA.Zaehler, 0, 0, 2, new[] { -5, 0x01020304 }));
            Assert.Equal(0, Plc.Rd(S5Lan.DA.Zaehler, 0, 0, 2, Buf));
            Assert.Equal(new[] { -5, 0x01020304 }, Buf);
            // -70000 is 0xFFFEEE90, which does not fit in 16 bits, so the read must return both of
            // its words to match.
            Assert.Equal(0, Plc.Wr(S5Lan.DA.Zaehler, 0, 8, -70000));
            Assert.Equal(0, Plc.Rd(S5Lan.DA.Zaehler, 0, 8, ref One));
            Assert.Equal(-70000, One);
            Plc.Close();
        }

        [Fact]
        public unsafe void RealsTravelInTheControllersFormat()
        {
            var Plc = Opened();
            double[] Buf = new double[3];
            byte[] Bytes = new byte[8];
            double One = 0;
            Assert.Equal(0, Plc.Wr(S5Lan.DA.Merker, 0, 100, 2, new[] { 1.0, 0.0 }));
            Assert.Equal(0, Plc.Rd(S5Lan.DA.Merker, 0, 100, 8, Bytes));
            // Eight bytes hold both values, so each double takes four bytes on the controller, and
            // 0.0 gives four zero bytes.
            Assert.Equal(new byte[] { 1, 0x40, 0, 0, 0, 0, 0, 0 }, Bytes);
            Assert.Equal(0, Plc.Wr(S5Lan.DA.DB, 3, 0, 3, new[] { -1.5, 1234.25, 0.001 }));
            Assert.Equal(0, Plc.Rd(S5Lan.DA.DB, 3, 0, 3, Buf));
            // The array values are compared within 1e-9, while the single 2.5 below is compared
            // exactly.
            Assert.Equal(new[] { -1.5, 1234.25, 0.001 }, Buf, new System.Func<double, double, bool>((a, b) => System.Math.Abs(a - b) < 1e-9));
            // The three reals at DB 3 take 2 words each, so they fill words 0 to 5, and word 6 is
            // the first free word.
            Assert.Equal(0, Plc.Wr(S5Lan.DA.DB, 3, 6, 2.5));
            Assert.Equal(0, Plc.Rd(S5Lan.DA.DB, 3, 6, ref One));
            Assert.Equal(2.5, One);
            // stackalloc memory does not move, which meets the pointer overloads' requirement. The
            // value 0xFFFFFFFF checks that all 32 bits arrive.
            uint* In = stackalloc uint[2];
            uint* Out = stackalloc uint[2];
            In[0] = 7; In[1] = 0xFFFFFFFF;
            Assert.Equal(0, Plc.WrDW(S5Lan.DA.DB, 3, 20, 2, In));
            Assert.Equal(0, Plc.RdDW(S5Lan.DA.DB, 3, 20, 2, Out));
            Assert.Equal(7u, Out[0]);
            Assert.Equal(0xFFFFFFFF, Out[1]);
            Plc.Close();
        }

        [Fact]
        public void BufferTooSmallIsRefusedBeforeTheLibrary()
        {
            // The object was never opened. The request for 5 elements exceeds the 4 in the array,
            // so the call returns before the -1 handle reaches the library.
            Assert.Equal(R.E_PC_BUFSIZE, new S5Lan().Rd(S5Lan.DA.Eingang, 0, 0, 5, new byte[4]));
        }

        [Fact]
        public void ControllerAndTypeErrorsComeBack()
        {
            var Plc = Opened();
            ushort[] Words = new ushort[4];
            // Each Cnt fits within the 4-element array, so these codes come from the controller
            // and not from the local buffer check.
            Assert.Equal(R.E_NODATA, Plc.Rd(S5Lan.DA.DB, 0, 0, 1, Words));
            Assert.Equal(R.E_DATASIZE, Plc.Rd(S5Lan.DA.Eingang, 0, 254, 2, Words));
            Assert.Equal(R.E_DATASIZE, Plc.Wr(S5Lan.DA.DX, 1, 255, 2, Words));
            // The same DB 1 read as 4 words succeeds, so the error depends on the access type and
            // not on the block.
            Assert.Equal(R.E_TYPE_NOTSUPPORTED, Plc.Rd(S5Lan.DA.DB, 1, 0, 2, new byte[2]));
            Assert.Equal(0, Plc.Rd(S5Lan.DA.DB, 1, 0, 4, Words));
            Plc.Close();
        }

        [Fact]
        public void RefusedOpenGivesSocketErrorAndItsNumber()
        {
            var Plc = new S5Lan();
            // FreePort returns a port with no listener, so the connection fails. m_Ref then holds
            // the negative result, and GetSockErr passes it to the library.
            Assert.Equal(R.E_SOCKERR, Plc.Open("127.0.0.1", Controller.FreePort(), 1000, 1000, 1000));
            Assert.Equal(111, Plc.GetSockErr());
        }

        [Fact]
        public void SilentPeerGivesTimeout()
        {
            // The listener never accepts or answers, but the connection still completes through
            // its backlog, so Open succeeds. The read then waits for the 300 ms receive timeout.
            var Silent = new TcpListener(IPAddress.Loopback, 0);
            Silent.Start();
            var Plc = new S5Lan();
            Assert.True(Plc.Open("127.0.0.1", (uint)((IPEndPoint)Silent.LocalEndpoint).Port, 300, 300, 1000) >= 0);
            Assert.Equal(R.E_TIMEOUT, Plc.Rd(S5Lan.DA.Merker, 0, 0, 1, new byte[1]));
            Plc.Close();
            Silent.Stop();
        }
    }
}
