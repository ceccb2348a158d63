// Stand-in for P.I. Engineering's PIEHid32Net (the X-keys USB HID library), which can't be had
// here. No USB is touched: EnumeratePIE lists only devices that a test attached with
// PIEDevice.Attach, and their reports come from PIEDevice.InjectReport.
//
// The X-keys dongle challenge (DongleCheck2 and the keypad's echo of it) is a licence check and
// stays in force: DongleCheck2 never gives the right answers (it gives -1, which no report byte
// can equal), and a device never answers a challenge written to it. No setting or hook here
// changes that.
using System;
using System.Collections.Generic;
using System.Threading;

namespace PIEHid32Net
{
    /// <summary>Receives input reports (the library calls it for each report).</summary>
    public interface PIEDataHandler
    {
        void HandlePIEHidData(byte[] data, PIEDevice sourceDevice, int error);
    }

    /// <summary>Receives device errors, such as the device being unplugged.</summary>
    public interface PIEErrorHandler
    {
        void HandlePIEHidError(PIEDevice sourceDevices, int error);
    }

    /// <summary>
    /// One interface of an attached X-keys device. As with the real library, every
    /// <see cref="EnumeratePIE()"/> gives new PIEDevice objects; each has its own
    /// SetupInterface, read buffer and callbacks, and a report given to the physical device
    /// reaches every one of its set-up interfaces.
    /// <para>
    /// Unlike the real library, which calls the data handler from a thread of its own, the
    /// stand-in calls it on the thread that called <see cref="InjectReport"/> (or that set
    /// callNever back to false), so a test sees the call before InjectReport returns.
    /// </para>
    /// </summary>
    public class PIEDevice
    {
        /// <summary>Ring buffer size, in reports, as in the real library.</summary>
        private const int RingSize = 128;

        // ---- the "physical" devices attached by tests -------------------------------------

        private sealed class Unit
        {
            public int Pid, Version, HidUsagePage, ReadLength, WriteLength;
            public bool Attached = true;
            public readonly List<PIEDevice> Open = new List<PIEDevice>();
        }

        private static readonly object Registry = new object();
        private static readonly List<Unit> Units = new List<Unit>();

        // ---- this interface ---------------------------------------------------------------

        private readonly Unit unit;
        private readonly object sync = new object();
        private readonly Queue<byte[]> ring = new Queue<byte[]>();
        private byte[] lastReport;
        private bool connected;
        private bool callNeverValue;
        private PIEDataHandler dataHandler;
        private PIEErrorHandler errorHandler;
        private bool delivering;

        private PIEDevice(Unit unit)
        {
            this.unit = unit;
        }

        public int Pid => unit.Pid;
        public int Version => unit.Version;
        public int HidUsagePage => unit.HidUsagePage;
        /// <summary>Input report length in bytes (reports given to the handler have this length).</summary>
        public int ReadLength => unit.ReadLength;
        /// <summary>Output report length in bytes (WriteData wants at least this many).</summary>
        public int WriteLength => unit.WriteLength;

        /// <summary>When true, a report equal to the one before it is dropped.</summary>
        public bool suppressDuplicateReports { get; set; }

        /// <summary>
        /// When true, the data handler is not called and reports stay in the read buffer for
        /// ReadData/BlockingReadData. Setting it back to false hands the buffered reports to the
        /// data handler.
        /// </summary>
        public bool callNever
        {
            get { lock (sync) return callNeverValue; }
            set
            {
                lock (sync) callNeverValue = value;
                if (!value) DeliverPending();
            }
        }

        // ---- enumeration --------------------------------------------------------------------

        /// <summary>The attached P.I. Engineering devices: none unless a test attached some.</summary>
        public static PIEDevice[] EnumeratePIE()
        {
            var found = new List<PIEDevice>();
            lock (Registry)
            {
                foreach (Unit u in Units)
                    if (u.Attached)
                        found.Add(new PIEDevice(u));
            }
            return found.ToArray();
        }

        /// <summary>
        /// For tests: plugs in a device and returns an interface to it (also listed by
        /// EnumeratePIE from now on). The defaults describe the XK-80 keypad the forms look for:
        /// usage page &amp;HC, write length 36, read length 33, product id 1089 (&amp;H441),
        /// version 26628 (&amp;H6804).
        /// </summary>
        public static PIEDevice Attach(int pid = 1089, int version = 0x6804, int hidUsagePage = 0x0C,
                                       int readLength = 33, int writeLength = 36)
        {
            if (readLength < 0) throw new ArgumentOutOfRangeException(nameof(readLength));
            if (writeLength < 0) throw new ArgumentOutOfRangeException(nameof(writeLength));
            var u = new Unit
            {
                Pid = pid, Version = version, HidUsagePage = hidUsagePage,
                ReadLength = readLength, WriteLength = writeLength,
            };
            lock (Registry) Units.Add(u);
            return new PIEDevice(u);
        }

        /// <summary>
        /// For tests: unplugs this device. Its set-up interfaces get error 309 through their
        /// error handlers and stop working.
        /// </summary>
        public void Detach()
        {
            PIEDevice[] open;
            lock (Registry)
            {
                if (!unit.Attached) return;
                unit.Attached = false;
                Units.Remove(unit);
                open = unit.Open.ToArray();
                unit.Open.Clear();
            }
            foreach (PIEDevice d in open)
            {
                PIEErrorHandler eh;
                lock (d.sync)
                {
                    d.connected = false;
                    eh = d.errorHandler;
                }
                eh?.HandlePIEHidError(d, 309);
            }
        }

        /// <summary>For tests: unplugs every attached device.</summary>
        public static void DetachAll()
        {
            Unit[] all;
            lock (Registry) all = Units.ToArray();
            foreach (Unit u in all) new PIEDevice(u).Detach();
        }

        /// <summary>
        /// For tests: the device sends an input report. It reaches every set-up interface of
        /// the device: into its read buffer and, unless callNever, on to its data handler.
        /// The report is cut or zero-padded to ReadLength. Returns how many interfaces took it.
        /// </summary>
        public int InjectReport(byte[] report)
        {
            if (report == null) throw new ArgumentNullException(nameof(report));
            PIEDevice[] open;
            lock (Registry)
            {
                if (!unit.Attached) return 0;
                open = unit.Open.ToArray();
            }
            int taken = 0;
            foreach (PIEDevice d in open)
                if (d.Receive(report)) taken++;
            return taken;
        }

        private bool Receive(byte[] report)
        {
            var r = new byte[unit.ReadLength];
            Array.Copy(report, r, Math.Min(report.Length, r.Length));
            lock (sync)
            {
                if (!connected) return false;
                if (suppressDuplicateReports && lastReport != null && Same(lastReport, r)) return false;
                lastReport = r;
                if (ring.Count == RingSize) ring.Dequeue();
                ring.Enqueue(r);
                Monitor.PulseAll(sync);
            }
            DeliverPending();
            return true;
        }

        /// <summary>Hands buffered reports to the data handler, unless callNever or none is set.</summary>
        private void DeliverPending()
        {
            while (true)
            {
                byte[] r;
                PIEDataHandler h;
                lock (sync)
                {
                    if (delivering || callNeverValue || dataHandler == null || !connected || ring.Count == 0) return;
                    r = ring.Dequeue();
                    h = dataHandler;
                    delivering = true;
                }
                try
                {
                    h.HandlePIEHidData((byte[])r.Clone(), this, 0);
                }
                finally
                {
                    lock (sync) delivering = false;
                }
            }
        }

        private static bool Same(byte[] a, byte[] b)
        {
            if (a.Length != b.Length) return false;
            for (int i = 0; i < a.Length; i++) if (a[i] != b[i]) return false;
            return true;
        }

        // ---- the library's calls ------------------------------------------------------------

        /// <summary>Opens the interface: 0, or 203 when already open, 209 when the device is gone.</summary>
        public int SetupInterface()
        {
            lock (Registry)
            {
                if (!unit.Attached) return 209;
                lock (sync)
                {
                    if (connected) return 203;
                    connected = true;
                    ring.Clear();
                    lastReport = null;
                }
                unit.Open.Add(this);
            }
            return 0;
        }

        /// <summary>Closes the interface; its handlers are dropped.</summary>
        public void CloseInterface()
        {
            lock (Registry)
            {
                unit.Open.Remove(this);
                lock (sync)
                {
                    connected = false;
                    dataHandler = null;
                    errorHandler = null;
                    ring.Clear();
                    Monitor.PulseAll(sync);
                }
            }
        }

        /// <summary>0, or 702 when the interface isn't set up, 703 when the device has no input reports, 704 when a handler is already set.</summary>
        public int SetDataCallback(PIEDataHandler handler)
        {
            lock (sync)
            {
                if (!connected) return 702;
                if (unit.ReadLength == 0) return 703;
                if (dataHandler != null) return 704;
                dataHandler = handler;
            }
            DeliverPending();
            return 0;
        }

        /// <summary>0, or 802 when the interface isn't set up, 804 when a handler is already set.</summary>
        public int SetErrorCallback(PIEErrorHandler handler)
        {
            lock (sync)
            {
                if (!connected) return 802;
                if (errorHandler != null) return 804;
                errorHandler = handler;
            }
            return 0;
        }

        /// <summary>
        /// Sends an output report: 0 when taken, 402 when the device takes none, 406 when the
        /// interface isn't set up, 403 when wData is shorter than WriteLength, 408 when the device
        /// is gone. The device never answers it.
        /// </summary>
        public int WriteData(byte[] wData)
        {
            if (unit.WriteLength == 0) return 402;
            lock (sync)
            {
                if (!connected) return 406;
            }
            if (wData == null || wData.Length < unit.WriteLength) return 403;
            lock (Registry)
            {
                if (!unit.Attached) return 408;
            }
            return 0;
        }

        /// <summary>
        /// Takes the oldest buffered report into data: 0, or 304 when none is there, 303 when the
        /// interface isn't set up, 311 when data is shorter than ReadLength.
        /// </summary>
        public int ReadData(byte[] data)
        {
            lock (sync)
            {
                if (!connected) return 303;
                if (data == null || data.Length < unit.ReadLength) return 311;
                if (ring.Count == 0) return 304;
                byte[] r = ring.Dequeue();
                Array.Copy(r, data, r.Length);
                return 0;
            }
        }

        /// <summary>
        /// Waits up to maxMillis for a report and takes it into data: 0, or 304 when nothing came
        /// within the time (and the other ReadData results).
        /// </summary>
        public int BlockingReadData(byte[] data, int maxMillis)
        {
            DateTime until = DateTime.UtcNow.AddMilliseconds(Math.Max(0, maxMillis));
            lock (sync)
            {
                while (true)
                {
                    int ret = ReadData(data);
                    if (ret != 304) return ret;
                    int left = (int)Math.Ceiling((until - DateTime.UtcNow).TotalMilliseconds);
                    if (left <= 0) return 304;
                    Monitor.Wait(sync, left);
                }
            }
        }

        /// <summary>The library's text for a result code.</summary>
        public static string GetErrorString(int error)
        {
            switch (error)
            {
                case 0: return "000 Success";
                case 203: return "203 Already Connected";
                case 207: return "207 Cannot open read handle";
                case 208: return "208 Cannot open write handle";
                case 209: return "209 Cannot open either handle";
                case 301: return "301 Bad interface handle";
                case 302: return "302 readSize is zero";
                case 303: return "303 Interface not valid";
                case 304: return "304 Ring buffer empty.";
                case 308: return "308 Device disconnected";
                case 309: return "309 Read error. ( unplugged )";
                case 310: return "310 Bytes read not equal readSize";
                case 311: return "311 dest.Length<ReportSize";
                case 402: return "402 Write length is zero";
                case 403: return "403 wData.Length<ReportSize";
                case 404: return "404 WriteBuffer full--retry";
                case 405: return "405 No write buffer";
                case 406: return "406 Interface not valid";
                case 408: return "408 Device disconnected";
                case 502: return "502 Read length is zero";
                case 503: return "503 dest.Length<ReportSize";
                case 504: return "504 No data yet.";
                case 507: return "507 Interface not valid.";
                case 702: return "702 Interface not valid";
                case 703: return "703 Input ReportSize Zero";
                case 704: return "704 Data Handler Already Exists";
                case 802: return "802 Interface not valid";
                case 804: return "804 Error Handler Already Exists";
                default: return "Unknown Error" + error;
            }
        }

        /// <summary>
        /// The dongle challenge's expected answers. This is a licence check and the stand-in
        /// keeps it in force: it never computes the real answers. Each result is -1, which no
        /// report byte (0 to 255) can equal, so a check against any reply fails.
        /// </summary>
        public static void DongleCheck2(int k0, int k1, int k2, int k3, int n0, int n1, int n2, int n3,
                                        out int r0, out int r1, out int r2, out int r3)
        {
            r0 = r1 = r2 = r3 = -1;
        }
    }
}
