// Stands in for libnodave, the S7 PLC communication library (its .NET class "libnodave"), and for the
// PLC behind it. The library can't be had here, so the connections read and write an in-memory PLC kept
// in this process: one per peer (the IP address of an ISO-TCP connection; the port or IP plus MPI address
// for MPI/PPI), with data blocks by number, flags (M), inputs (E) and outputs (A), each growing as written.
// The memory outlives connections, so every connection to the same peer sees the same PLC.
// The PLC runs "on this machine": a socket opens only for an address of this machine (127.0.0.1,
// localhost, this host's name or one of its interface addresses), a serial port for any non-empty port
// name; for any other peer nothing answers and openSocket/setPort hand back 0. A closed port or a dropped
// connection answers nothing either: after the set timeout the call gives the timeout code, whose text is
// "Timeout when waiting for PLC response". No network traffic.
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.NetworkInformation;
using System.Threading;

public class libnodave
{
    public const int daveProtoMPI = 0;
    public const int daveProtoMPI2 = 1;
    public const int daveProtoMPI3 = 2;
    public const int daveProtoPPI = 10;
    public const int daveProtoISOTCP = 122;
    public const int daveProtoISOTCP243 = 123;
    public const int daveProtoMPI_IBH = 223;
    public const int daveProtoPPI_IBH = 224;

    public const int daveSpeed187k = 2;

    public const int daveInputs = 0x81;
    public const int daveOutputs = 0x82;
    public const int daveFlags = 0x83;
    public const int daveDB = 0x84;

    // result codes this stand-in hands back
    const int resOK = 0;
    const int resTimeout = -1025;
    const int resUnknownArea = 0x8104;
    const int resAddressOutOfRange = 0x8105;

    public struct daveOSserialType
    {
        public int rfd;
        public int wfd;
    }

    // open handles: handle -> what it was opened for (port name or peer address)
    static readonly Dictionary<int, string> handles = new Dictionary<int, string>();
    static readonly Dictionary<string, Plc> plcs = new Dictionary<string, Plc>();
    static int lastHandle;

    public static int setPort(string port, string baud, int parity)
    {
        if (string.IsNullOrEmpty(port)) return 0;
        return Open("port " + port.Trim().ToUpperInvariant());
    }

    public static int openSocket(int port, string peer)
    {
        string address = LocalAddress(peer);
        if (address == null) return 0;
        return Open("ip " + address);
    }

    public static int closePort(int fd)
    {
        lock (handles) handles.Remove(fd);
        return 0;
    }

    public static string daveStrerror(int code)
    {
        switch (code)
        {
            case resOK: return "ok";
            case resTimeout: return "Timeout when waiting for PLC response";
            case resUnknownArea: return "the desired item is not available in the PLC";
            case resAddressOutOfRange: return "the desired address is beyond limit for this PLC";
            default: return "no message defined for code " + code;
        }
    }

    static int Open(string what)
    {
        lock (handles)
        {
            lastHandle++;
            handles[lastHandle] = what;
            return lastHandle;
        }
    }

    static string HandleTarget(int fd)
    {
        string what;
        lock (handles) return handles.TryGetValue(fd, out what) ? what : null;
    }

    // The peer's address in a normal form when it is this machine, else null.
    static string LocalAddress(string peer)
    {
        if (string.IsNullOrEmpty(peer)) return null;
        peer = peer.Trim();
        if (string.Equals(peer, "localhost", StringComparison.OrdinalIgnoreCase)
            || string.Equals(peer, Dns.GetHostName(), StringComparison.OrdinalIgnoreCase))
            return "127.0.0.1";
        IPAddress ip;
        if (!IPAddress.TryParse(peer, out ip)) return null;
        if (IPAddress.IsLoopback(ip)) return ip.ToString();
        foreach (NetworkInterface ni in NetworkInterface.GetAllNetworkInterfaces())
            foreach (UnicastIPAddressInformation ua in ni.GetIPProperties().UnicastAddresses)
                if (ua.Address.Equals(ip)) return ip.ToString();
        return null;
    }

    static Plc PlcAt(string key)
    {
        lock (plcs)
        {
            Plc plc;
            if (!plcs.TryGetValue(key, out plc)) plcs[key] = plc = new Plc();
            return plc;
        }
    }

    // The memory of one PLC: DBs by number, M, E, A; each area grows as written, unwritten bytes read 0.
    class Plc
    {
        readonly Dictionary<long, byte[]> areas = new Dictionary<long, byte[]>();

        static long Key(int area, int db)
        {
            return area == daveDB ? ((long)area << 32) | (uint)db : (long)area << 32;
        }

        public void Read(int area, int db, int start, byte[] dest)
        {
            lock (this)
            {
                byte[] mem;
                areas.TryGetValue(Key(area, db), out mem);
                for (int i = 0; i < dest.Length; i++)
                    dest[i] = mem != null && start + i < mem.Length ? mem[start + i] : (byte)0;
            }
        }

        public void Write(int area, int db, int start, byte[] src, int count)
        {
            lock (this)
            {
                long key = Key(area, db);
                byte[] mem;
                areas.TryGetValue(key, out mem);
                if (mem == null || mem.Length < start + count)
                {
                    Array.Resize(ref mem, start + count);
                    areas[key] = mem;
                }
                Array.Copy(src, 0, mem, start, count);
            }
        }

        public int ReadBit(int area, int db, int bitAddress)
        {
            byte[] b = new byte[1];
            Read(area, db, bitAddress / 8, b);
            return (b[0] >> (bitAddress % 8)) & 1;
        }

        public void WriteBit(int area, int db, int bitAddress, bool value)
        {
            lock (this)
            {
                byte[] b = new byte[1];
                Read(area, db, bitAddress / 8, b);
                int mask = 1 << (bitAddress % 8);
                b[0] = (byte)(value ? b[0] | mask : b[0] & ~mask);
                Write(area, db, bitAddress / 8, b, 1);
            }
        }
    }

    public class daveInterface
    {
        internal readonly int fd;
        internal readonly int localMPI;
        internal readonly int protocol;
        internal int timeoutMicroseconds = 1000000;
        internal bool adapterUp;

        public daveInterface(daveOSserialType fds, string name, int localMPI, int protocol, int speed)
        {
            fd = fds.rfd;
            this.localMPI = localMPI;
            this.protocol = protocol;
        }

        public void setTimeout(int microseconds)
        {
            timeoutMicroseconds = microseconds;
        }

        public int initAdapter()
        {
            if (HandleTarget(fd) == null) return NoAnswer();
            adapterUp = true;
            return resOK;
        }

        public int disconnectAdapter()
        {
            adapterUp = false;
            return resOK;
        }

        // nothing answers: wait out the timeout, as a real port would
        internal int NoAnswer()
        {
            Thread.Sleep(Math.Max(0, timeoutMicroseconds / 1000));
            return resTimeout;
        }
    }

    public class daveConnection
    {
        readonly daveInterface di;
        readonly int mpi;
        Plc plc;
        // the bytes of the last read and the position of the next getXX, kept per thread
        readonly ThreadLocal<byte[]> lastRead = new ThreadLocal<byte[]>(() => new byte[0]);
        readonly ThreadLocal<int> position = new ThreadLocal<int>();

        public daveConnection(daveInterface di, int mpi, int rack, int slot)
        {
            this.di = di;
            this.mpi = mpi;
        }

        public int connectPLC()
        {
            string target = HandleTarget(di.fd);
            if (target == null || !di.adapterUp) return di.NoAnswer();
            bool isoTcp = di.protocol == daveProtoISOTCP || di.protocol == daveProtoISOTCP243;
            plc = PlcAt(isoTcp ? target : target + " mpi " + mpi);
            return resOK;
        }

        public int disconnectPLC()
        {
            plc = null;
            return resOK;
        }

        // The PLC this connection reaches now, or null when nothing answers.
        Plc Reached()
        {
            Plc p = plc;
            if (p == null || !di.adapterUp || HandleTarget(di.fd) == null) return null;
            return p;
        }

        static int Check(int area, int start, int length)
        {
            if (area != daveDB && area != daveFlags && area != daveInputs && area != daveOutputs) return resUnknownArea;
            if (start < 0 || length < 0) return resAddressOutOfRange;
            return resOK;
        }

        public int readBytes(int area, int DBnumber, int start, int length, byte[] buffer)
        {
            Plc p = Reached();
            if (p == null) return di.NoAnswer();
            int res = Check(area, start, length);
            if (res != resOK) return res;
            byte[] data = new byte[length];
            p.Read(area, DBnumber, start, data);
            Keep(data);
            if (buffer != null) Array.Copy(data, buffer, Math.Min(length, buffer.Length));
            return resOK;
        }

        // start is the bit address byte*8+bit; each bit read comes back as one byte 0 or 1
        public int readBits(int area, int DBnumber, int start, int length, byte[] buffer)
        {
            Plc p = Reached();
            if (p == null) return di.NoAnswer();
            int res = Check(area, start, length);
            if (res != resOK) return res;
            byte[] data = new byte[length];
            for (int i = 0; i < length; i++) data[i] = (byte)p.ReadBit(area, DBnumber, start + i);
            Keep(data);
            if (buffer != null) Array.Copy(data, buffer, Math.Min(length, buffer.Length));
            return resOK;
        }

        public int writeBytes(int area, int DBnumber, int start, int length, byte[] buffer)
        {
            Plc p = Reached();
            if (p == null) return di.NoAnswer();
            int res = Check(area, start, length);
            if (res != resOK) return res;
            p.Write(area, DBnumber, start, buffer, Math.Min(length, buffer.Length));
            return resOK;
        }

        // start is the bit address byte*8+bit; a byte other than 0 sets the bit
        public int writeBits(int area, int DBnumber, int start, int length, byte[] buffer)
        {
            Plc p = Reached();
            if (p == null) return di.NoAnswer();
            int res = Check(area, start, length);
            if (res != resOK) return res;
            for (int i = 0; i < Math.Min(length, buffer.Length); i++) p.WriteBit(area, DBnumber, start + i, buffer[i] != 0);
            return resOK;
        }

        void Keep(byte[] data)
        {
            lastRead.Value = data;
            position.Value = 0;
        }

        // the next n bytes of the last read, high byte first
        long Next(int n)
        {
            byte[] data = lastRead.Value;
            int pos = position.Value;
            long v = 0;
            for (int i = 0; i < n; i++) v = (v << 8) | (pos + i < data.Length ? data[pos + i] : (byte)0);
            position.Value = pos + n;
            return v;
        }

        public int getU8() { return (int)Next(1); }
        public int getS8() { return (sbyte)Next(1); }
        public int getU16() { return (int)Next(2); }
        public int getS16() { return (short)Next(2); }
        public int getU32() { return (int)(uint)Next(4); }
        public int getS32() { return (int)Next(4); }
    }
}
