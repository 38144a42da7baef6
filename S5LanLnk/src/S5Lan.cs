/*
 * Wraps a native PLC link library behind an instance class that owns one connection handle. Open
 * stores the handle the native open call returns in m_Ref. Every read and write passes that handle
 * to a native function, and Close passes it back and resets it to -1. Array overloads compare the
 * array length with Cnt before any native call and return E_PC_BUFSIZE on a shortfall. Pointer
 * overloads skip that check. Single-value reads fill a stack local and copy it to the caller only
 * on a zero result. Every method returns the raw integer code, and Result names the known values.
 */
using System;
using System.Runtime.InteropServices;

namespace S5LanLnk
{
    // This file defines the wrapper class for the S5 Ethernet C++ library.
    // 
    // A compiled DLL file must be present in the windows system folder.
    // 

    public class S5Lan
    {
        // *********** DevType ****************
        public struct DA
        {
            /// <summary>
            /// Each constant is a char code passed as DataArea, which widens to the native uint
            /// Typ. Pairs such as Input and Eingang hold the same code, so either name selects the
            /// same area.
            /// </summary>
            public const char DX = 'X';
            public const char DB = 'D';
            public const char Eingang = 'E';
            public const char Input = 'E';
            public const char Ausgang = 'A';
            public const char Output = 'A';
            public const char Merker = 'M';
            public const char Flags = 'M';
            public const char Timer = 'T';
            public const char Counter = 'Z';
            public const char Zaehler = 'Z';
        }
        // *********** Result ****************
        public struct Result
        {
            // *********** from SINEC protocoll ****
            public const int E_NOERR = 0x0;
            public const int E_NODATA = 0x2;
            public const int E_DATASIZE = 0x3;
            public const int E_BADREQFORMAT = 0x6;
            public const int E_NO_FREE_DATABUF = 0x7;
            public const int E_COMMU_ERR = 0x9;
            public const int E_CONNECT_ERR = 10;

            // *********** special results *******
            public const int E_TIMEOUT = -1;    // receive/send timeout, call S5LanGetSockErr
            public const int E_SOCKERR = -7;    // other error, call S5LanGetSockErr
            public const int E_TYPE_NOTSUPPORTED = -10; // not supp. by this PLC
            /// <summary>
            /// Each array overload returns this without calling native code when the array holds
            /// fewer elements than Cnt.
            /// </summary>
            public const int E_PC_BUFSIZE = -20;    // PC-buffer to small
            /// <summary>
            /// Open returns this while m_Ref already holds a non-negative handle.
            /// </summary>
            public const int E_ALREADY_OPENED = -21; // Connection is already opened
        }

        /// <summary>
        /// Handle from S5LanOpen: -1 means not open, and any non-negative value is the open
        /// connection. Every native call receives it as is, with no check.
        /// </summary>
        protected int m_Ref;
        public S5Lan()
        {
            m_Ref = -1;
        }
        [DllImport("s5lanlnk.dll")]
        internal extern static int S5LanOpen(string IPAdr, uint Port, uint RxTimeout, uint TxTimeout, uint ConnectTimeout);
        public int Open(string IPAdr, uint Port, uint RxTimeout, uint TxTimeout, uint ConnectTimeout)
        {
            // A second Open on a live connection is refused, so the existing handle is kept.
            if (m_Ref >= 0) return Result.E_ALREADY_OPENED;
            // A negative native result leaves m_Ref negative, so a later Open is still accepted.
            // The caller gets the same value back, either the handle or an error code.
            m_Ref = S5LanOpen(IPAdr, Port, RxTimeout, TxTimeout, ConnectTimeout);
            return m_Ref;
        }

        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanClose(int Ref);
        public int Close()
        {
            // m_Ref is reset whatever the native result, so a following Open proceeds even if
            // closing failed.
            int Result = S5LanClose(m_Ref);
            m_Ref = -1;
            return Result;
        }

        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanGetSockErr(int Ref);
        public int GetSockErr()
        {
            // Uses the current handle, so call it before Close, which sets m_Ref to -1.
            return S5LanGetSockErr(m_Ref);
        }

        //Read

        //byte
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanRdB(int Ref, uint Typ, uint DBNr, uint AbWort, uint WortAnz, [MarshalAs(UnmanagedType.LPArray)] byte[] Buf);
        /// <summary>
        /// C# overload resolution on the Buf type picks among these. A byte[] is blittable and
        /// pinned, so native writes land in it directly. A char[] goes through the ANSI marshaler
        /// by default, so In and Out are needed to copy the read bytes back into the managed array.
        /// </summary>
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanRdB(int Ref, uint Typ, uint DBNr, uint AbWort, uint WortAnz, [MarshalAs(UnmanagedType.LPArray), In, Out] char[] Buf);
        [DllImport("s5lanlnk.dll")]
        private extern static unsafe int S5LanRdB(int Ref, uint Typ, uint DBNr, uint Ab, uint Anz, void* Buf);
        /// <summary>
        /// Cnt counts bytes. Example: a 10-byte Buf with Cnt 12 returns E_PC_BUFSIZE, while Cnt 0
        /// passes the check.
        /// </summary>
        public int Rd(char DataArea, uint DBNo, uint Start, uint Cnt, byte[] Buf)
        {
            int BufLen = Buf.GetLength(0);
            // The int and uint operands are compared as long, so a Cnt above int.MaxValue cannot
            // wrap and slip past the check.
            if (BufLen < Cnt) return Result.E_PC_BUFSIZE;
            return S5LanRdB(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }
        public int Rd(char DataArea, uint DBNo, uint Start, uint Cnt, char[] Buf)
        {
            int BufLen = Buf.GetLength(0);
            if (BufLen < Cnt) return Result.E_PC_BUFSIZE;
            return S5LanRdB(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        //ushort
        [DllImport("s5lanlnk.dll")]
        private extern static unsafe int S5LanRdW(int Ref, uint Typ, uint DBNr, uint AbWort, uint WortAnz, ushort* Buf);
        /// <summary>
        /// Reads one word into a local through a pointer, so Buf keeps its old value unless the
        /// result is 0.
        /// </summary>
        public unsafe int Rd(char DataArea, uint DBNo, uint Start, ref ushort Buf)
        {
            ushort Temp;
            int Res = S5LanRdW(m_Ref, DataArea, DBNo, Start, 1, &Temp);
            if (Res == 0) Buf = Temp;
            return Res;
        }
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanRdW(int Ref, uint Typ, uint DBNr, uint AbWort, uint WortAnz, [MarshalAs(UnmanagedType.LPArray)] ushort[] Buf);
        /// <summary>
        /// Cnt counts words, one per ushort element.
        /// </summary>
        public int Rd(char DataArea, uint DBNo, uint Start, uint Cnt, ushort[] Buf)
        {
            int BufLen = Buf.GetLength(0);
            if (BufLen < Cnt) return Result.E_PC_BUFSIZE;
            return S5LanRdW(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        //short
        public unsafe int Rd(char DataArea, uint DBNo, uint Start, ref short Buf)
        {
            short Temp;
            // &Temp is a short*, which converts to void* and selects that S5LanRdW overload. One
            // word is read.
            int Res = S5LanRdW(m_Ref, DataArea, DBNo, Start, 1, &Temp);
            if (Res == 0) Buf = Temp;
            return Res;
        }
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanRdW(int Ref, uint Typ, uint DBNr, uint AbWort, uint WortAnz, [MarshalAs(UnmanagedType.LPArray)] short[] Buf);
        public int Rd(char DataArea, uint DBNo, uint Start, uint Cnt, short[] Buf)
        {
            int BufLen = Buf.GetLength(0);
            if (BufLen < Cnt) return Result.E_PC_BUFSIZE;
            return S5LanRdW(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        //uint
        [DllImport("s5lanlnk.dll")]
        private extern static unsafe int S5LanRdDW(int Ref, uint Typ, uint DBNr, uint AbWort, uint WortAnz, void* Buf);
        /// <summary>
        /// A uint is fetched as one double word through S5LanRdDW, not as two words as the int
        /// overload does.
        /// </summary>
        public unsafe int Rd(char DataArea, uint DBNo, uint Start, ref uint Buf)
        {
            uint Temp;
            int Res = S5LanRdDW(m_Ref, DataArea, DBNo, Start, 1, &Temp);
            if (Res == 0) Buf = Temp;
            return Res;
        }
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanRdDW(int Ref, uint Typ, uint DBNr, uint AbWort, uint WortAnz, [MarshalAs(UnmanagedType.LPArray)] uint[] Buf);
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanRdW(int Ref, uint Typ, uint DBNr, uint AbWort, uint WortAnz, [MarshalAs(UnmanagedType.LPArray)] uint[] Buf);
        /// <summary>
        /// Cnt counts double words, one per uint element.
        /// </summary>
        public int Rd(char DataArea, uint DBNo, uint Start, uint Cnt, uint[] Buf)
        {
            int BufLen = Buf.GetLength(0);
            if (BufLen < Cnt) return Result.E_PC_BUFSIZE;
            return S5LanRdDW(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        //int
        [DllImport("s5lanlnk.dll")]
        private extern static unsafe int S5LanRdW(int Ref, uint Typ, uint DBNr, uint AbWort, uint WortAnz, void* Buf);
        /// <summary>
        /// An int is fetched as two words into the 4-byte local. The native library decides how the
        /// two words are arranged inside Temp.
        /// </summary>
        public unsafe int Rd(char DataArea, uint DBNo, uint Start, ref int Buf)
        {
            int Temp;
            int Res = S5LanRdW(m_Ref, DataArea, DBNo, Start, 2, &Temp);
            if (Res == 0) Buf = Temp;
            return Res;
        }
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanRdW(int Ref, uint Typ, uint DBNr, uint AbWort, uint WortAnz, [MarshalAs(UnmanagedType.LPArray)] int[] Buf);
        public int Rd(char DataArea, uint DBNo, uint Start, uint Cnt, int[] Buf)
        {
            int BufLen = Buf.GetLength(0);
            if (BufLen < Cnt) return Result.E_PC_BUFSIZE;
            // Cnt int elements are requested as Cnt*2 words. Example: Cnt 3 reads 6 words, 12
            // bytes, filling int[3]. The length check keeps Cnt at or below int.MaxValue, so Cnt*2
            // still fits in a uint.
            return S5LanRdW(m_Ref, DataArea, DBNo, Start, Cnt * 2, Buf);
        }

        // Write

        //byte
        [DllImport("s5lanlnk.dll")]
        private extern static unsafe int S5LanWrB(int Ref, uint Typ, uint DBNr, uint Ab, uint Anz, void* Buf);
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanWrB(int Ref, uint Typ, uint DBNr, uint Ab, uint Anz, [MarshalAs(UnmanagedType.LPArray)] byte[] Buf);
        /// <summary>
        /// Cnt counts bytes taken from the start of Buf. Elements past Cnt are not sent.
        /// </summary>
        public int Wr(char DataArea, uint DBNo, uint Start, uint Cnt, byte[] Buf)
        {
            int BufLen = Buf.GetLength(0);
            if (BufLen < Cnt) return Result.E_PC_BUFSIZE;
            return S5LanWrB(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanWrB(int Ref, uint Typ, uint DBNr, uint Ab, uint Anz, [MarshalAs(UnmanagedType.LPArray)] char[] Buf);
        /// <summary>
        /// Without Out the char[] is only marshaled inward, which is all a write needs.
        /// </summary>
        public int Wr(char DataArea, uint DBNo, uint Start, uint Cnt, char[] Buf)
        {
            int BufLen = Buf.GetLength(0);
            if (BufLen < Cnt) return Result.E_PC_BUFSIZE;
            return S5LanWrB(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        //ushort
        [DllImport("s5lanlnk.dll")]
        private extern static unsafe int S5LanWrW(int Ref, uint Typ, uint DBNr, uint Ab, uint Anz, void* Buf);
        /// <summary>
        /// Value is a by-value parameter, so its address stays valid for the call and one word is
        /// sent from it.
        /// </summary>
        public unsafe int Wr(char DataArea, uint DBNo, uint Start, ushort Value)
        {
            return S5LanWrW(m_Ref, DataArea, DBNo, Start, 1, &Value);
        }
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanWrW(int Ref, uint Typ, uint DBNr, uint Ab, uint Anz, [MarshalAs(UnmanagedType.LPArray)] ushort[] Buf);
        /// <summary>
        /// Cnt counts words, one per ushort element.
        /// </summary>
        public int Wr(char DataArea, uint DBNo, uint Start, uint Cnt, ushort[] Buf)
        {
            int BufLen = Buf.GetLength(0);
            if (BufLen < Cnt) return Result.E_PC_BUFSIZE;
            return S5LanWrW(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        //short
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanWrW(int Ref, uint Typ, uint DBNr, uint Ab, uint Anz, [MarshalAs(UnmanagedType.LPArray)] short[] Buf);
        /// <summary>
        /// Same word write as the ushort[] overload. Only the managed element type differs.
        /// </summary>
        public int Wr(char DataArea, uint DBNo, uint Start, uint Cnt, short[] Buf)
        {
            int BufLen = Buf.GetLength(0);
            if (BufLen < Cnt) return Result.E_PC_BUFSIZE;
            return S5LanWrW(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        /// <summary>
        /// &amp;Value is a short*, which converts to void* and selects that S5LanWrW overload. One
        /// word is written.
        /// </summary>
        public unsafe int Wr(char DataArea, uint DBNo, uint Start, short Value)
        {
            return S5LanWrW(m_Ref, DataArea, DBNo, Start, 1, &Value);
        }

        //uint
        public unsafe int Wr(char DataArea, uint DBNo, uint Start, uint Value)
        {
            // A single uint is written as one double word, as the uint[] overload below and
            // Rd(ref uint) do.
            return S5LanWrDW(m_Ref, DataArea, DBNo, Start, 1, &Value);
        }
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanWrW(int Ref, uint Typ, uint DBNr, uint Ab, uint Anz, [MarshalAs(UnmanagedType.LPArray)] uint[] Buf);
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanWrDW(int Ref, uint Typ, uint DBNr, uint Ab, uint Anz, [MarshalAs(UnmanagedType.LPArray)] uint[] Buf);
        /// <summary>
        /// Cnt counts double words, matching the layout that Rd(uint[]) reads.
        /// </summary>
        public int Wr(char DataArea, uint DBNo, uint Start, uint Cnt, uint[] Buf)
        {
            int BufLen = Buf.GetLength(0);
            if (BufLen < Cnt) return Result.E_PC_BUFSIZE;
            return S5LanWrDW(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        //int
        [DllImport("s5lanlnk.dll")]
        private extern static unsafe int S5LanWrDW(int Ref, uint Typ, uint DBNr, uint Ab, uint Anz, void* Buf);
        public unsafe int Wr(char DataArea, uint DBNo, uint Start, int Value)
        {
            // A single int is written as two words, as the int[] overload below and Rd(ref int)
            // do.
            return S5LanWrW(m_Ref, DataArea, DBNo, Start, 2, &Value);
        }
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanWrW(int Ref, uint Typ, uint DBNr, uint Ab, uint Anz, [MarshalAs(UnmanagedType.LPArray)] int[] Buf);
        /// <summary>
        /// Mirrors Rd(int[]): Cnt elements become Cnt*2 words. Example: Cnt 4 writes 8 words.
        /// </summary>
        public int Wr(char DataArea, uint DBNo, uint Start, uint Cnt, int[] Buf)
        {
            int BufLen = Buf.GetLength(0);
            if (BufLen < Cnt) return Result.E_PC_BUFSIZE;
            return S5LanWrW(m_Ref, DataArea, DBNo, Start, Cnt * 2, Buf);
        }

        /// <summary>
        /// Pointer overloads do no length check, so Buf must point to at least Cnt readable bytes.
        /// </summary>
        public unsafe int WrB(char DataArea, uint DBNo, uint Start, uint Cnt, byte* Buf)
        {
            return S5LanWrB(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        /// <summary>
        /// Buf must point to at least Cnt readable ushort values.
        /// </summary>
        public unsafe int WrW(char DataArea, uint DBNo, uint Start, uint Cnt, ushort* Buf)
        {
            return S5LanWrW(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        /// <summary>
        /// Buf must point to at least Cnt writable bytes. The native call writes through the
        /// pointer directly.
        /// </summary>
        public unsafe int RdB(char DataArea, uint DBNo, uint Start, uint Cnt, byte* Buf)
        {
            return S5LanRdB(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        /// <summary>
        /// Buf must point to at least Cnt writable ushort values.
        /// </summary>
        public unsafe int RdW(char DataArea, uint DBNo, uint Start, uint Cnt, ushort* Buf)
        {
            return S5LanRdW(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        /// <summary>
        /// Buf must point to at least Cnt writable uint values, one per double word.
        /// </summary>
        public unsafe int RdDW(char DataArea, uint DBNo, uint Start, uint Cnt, uint* Buf)
        {
            return S5LanRdDW(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }
        /// <summary>
        /// Buf must point to at least Cnt readable uint values, one per double word.
        /// </summary>
        public unsafe int WrDW(char DataArea, uint DBNo, uint Start, uint Cnt, uint* Buf)
        {
            return S5LanWrDW(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        //Real
        [DllImport("s5lanlnk.dll")]
        private extern static unsafe int S5LanRdReal(int Ref, uint Typ, uint DBNr, uint Ab, uint Anz, void* Buf);
        /// <summary>
        /// The void* and double[] overloads call the same native entry points. The caller's
        /// argument type selects between them.
        /// </summary>
        [DllImport("s5lanlnk.dll")]
        private extern static unsafe int S5LanWrReal(int Ref, uint Typ, uint DBNr, uint Ab, uint Anz, void* Buf);
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanRdReal(int Ref, uint Typ, uint DBNr, uint Ab, uint Anz, [MarshalAs(UnmanagedType.LPArray)] double[] Buf);
        [DllImport("s5lanlnk.dll")]
        private extern static int S5LanWrReal(int Ref, uint Typ, uint DBNr, uint Ab, uint Anz, [MarshalAs(UnmanagedType.LPArray)] double[] Buf);

        /// <summary>
        /// Cnt counts double values. With no length check, the memory at Buf must hold them all.
        /// </summary>
        public unsafe int RdReal(char DataArea, uint DBNo, uint Start, uint Cnt, double* Buf)
        {
            return S5LanRdReal(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        /// <summary>
        /// Buf must point to at least Cnt readable double values.
        /// </summary>
        public unsafe int WrReal(char DataArea, uint DBNo, uint Start, uint Cnt, double* Buf)
        {
            return S5LanWrReal(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        /// <summary>
        /// Reads one value into a local, so Buf keeps its old value unless the result is 0.
        /// </summary>
        public unsafe int Rd(char DataArea, uint DBNo, uint Start, ref double Buf)
        {
            double Temp;
            int Res = S5LanRdReal(m_Ref, DataArea, DBNo, Start, 1, &Temp);
            if (Res == 0) Buf = Temp;
            return Res;
        }

        /// <summary>
        /// Cnt counts doubles, one per array element.
        /// </summary>
        public int Rd(char DataArea, uint DBNo, uint Start, uint Cnt, double[] Buf)
        {
            int BufLen = Buf.GetLength(0);
            if (BufLen < Cnt) return Result.E_PC_BUFSIZE;
            return S5LanRdReal(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

        /// <summary>
        /// One double is sent from the address of the by-value parameter.
        /// </summary>
        public unsafe int Wr(char DataArea, uint DBNo, uint Start, double Value)
        {
            return S5LanWrReal(m_Ref, DataArea, DBNo, Start, 1, &Value);
        }

        /// <summary>
        /// Cnt counts doubles. Elements past Cnt are not sent.
        /// </summary>
        public int Wr(char DataArea, uint DBNo, uint Start, uint Cnt, double[] Buf)
        {
            int BufLen = Buf.GetLength(0);
            if (BufLen < Cnt) return Result.E_PC_BUFSIZE;
            return S5LanWrReal(m_Ref, DataArea, DBNo, Start, Cnt, Buf);
        }

    }
}
