// AxMbaxp: a small working stand-in for the vendor's Modbus ActiveX control and its WinForms wrapper
// (there is no COM here). It is compiled into the AxMBAXPLib assembly (001_AxMBAXPLib) and has only
// the members the program calls. It is a Modbus master: Modbus TCP to IPAddr1..4 (port TCPIPPort,
// 502 by default) when Connection is TCP_IP, RTU over System.IO.Ports.SerialPort ("COMn") when
// Connection is PortN. Each request handle keeps its own definition and register/coil buffer; a
// request runs on a worker thread (UpdateOnce, or every UpdateRate ms between UpdateEnable and
// UpdateDisable) and its ResultOk/ResultError is raised on the UI thread. Result codes are the ones
// the program's MbaxpErrorHandler names: 0 ok, 1-6 Modbus exception, 10 timeout, 11 CRC error,
// 12 unexpected response, 13 bytes missing, 23 data not initialized, 31 TCP/IP connection failed,
// 32 IP address error, 34 connect timeout, 41 connection error, 42 baud rate error, 47 comm port
// could not be opened, 48 connection already open.
// Float and Long span two registers, low word first (the "Low High" word order the program asks the
// F4T to be set to). LicenseKey is the vendor's licence: it accepts no key; nothing depends on it.
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.IO.Ports;
using System.Net.Sockets;
using System.Threading;
using System.Windows.Forms;
using MBAXPLib;

namespace AxMBAXPLib
{
    /// <summary>
    /// Derives from Control rather than AxHost, so no ActiveX object is created, sited or
    /// activated. A wrapper built on AxHost would host a COM object behind these members.
    /// </summary>
    public class AxMbaxp : Control, ISupportInitialize
    {
        private sealed class Request
        {
            public short Handle;
            public byte Function;
            public byte Slave;
            public int Address;
            public int Quantity;
            public int UpdateRate;
            public readonly short[] Buffer = new short[2000];
            public volatile bool Busy;
            public short Result = 23;
            public System.Threading.Timer Timer;
        }

        private readonly Dictionary<short, Request> requests = new Dictionary<short, Request>();
        private readonly object io = new object();
        private readonly AxMbaxpEventMulticaster events;
        private readonly SynchronizationContext context;
        private BlockingCollection<Request> queue;
        private TcpClient tcp;
        private SerialPort serial;
        private ushort transaction;
        private short lastError;

        public event _DMbaxpEvents_ResultOkEventHandler ResultOk;
        public event _DMbaxpEvents_ResultErrorEventHandler ResultError;

        public AxMbaxp()
        {
            events = new AxMbaxpEventMulticaster(this);
            context = SynchronizationContext.Current;
        }

        /// <summary>
        /// A plain stored value: setting it loads nothing, and reading it gives back only what was
        /// last set. AxHost.OcxState applies the saved state to the ActiveX object and reads the
        /// current state back from it.
        /// </summary>
        public AxHost.State OcxState { get; set; }
        public enumConnection Connection { get; set; } = enumConnection.TCP_IP;
        public short IPAddr1 { get; set; }
        public short IPAddr2 { get; set; }
        public short IPAddr3 { get; set; }
        public short IPAddr4 { get; set; }
        public int TCPIPPort { get; set; } = 502;
        public enumBaud BaudRate { get; set; } = enumBaud.B9600;
        public enumBits DataBits { get; set; } = enumBits.Eight;
        public enumStopBits StopBits { get; set; } = enumStopBits.One;
        public enumParity Parity { get; set; } = enumParity.NONE;
        public enumMode ProtocolMode { get; set; } = enumMode.RTU;
        public int ConnectTimeout { get; set; } = 5000;
        public int Timeout { get; set; } = 1000;
        public int DelayBetweenPoll { get; set; }

        /// <summary>
        /// Both do nothing here, whereas AxHost.EndInit is where a wrapper creates its ActiveX
        /// control once the designer code has set its properties. Here the connection and timing
        /// properties are read only when OpenConnection or a running request uses them.
        /// </summary>
        public void BeginInit() { }
        public void EndInit() { }

        internal void RaiseOnResultOk(object sender, _DMbaxpEvents_ResultOkEvent e) { ResultOk?.Invoke(sender, e); }
        internal void RaiseOnResultError(object sender, _DMbaxpEvents_ResultErrorEvent e) { ResultError?.Invoke(sender, e); }

        /// <summary>The vendor's licence: no key is accepted here (returns 0, refused).</summary>
        public short LicenseKey(string key) { return 0; }

        public short GetLastError() { return lastError; }

        public bool IsConnected()
        {
            lock (io) return (tcp != null && tcp.Connected) || (serial != null && serial.IsOpen);
        }

        public bool OpenConnection()
        {
            lock (io)
            {
                if ((tcp != null && tcp.Connected) || (serial != null && serial.IsOpen)) { lastError = 48; return false; }
                Close();
                lastError = Connection == enumConnection.TCP_IP ? OpenTcp() : OpenSerial();
                return lastError == 0;
            }
        }

        private short OpenTcp()
        {
            short[] parts = { IPAddr1, IPAddr2, IPAddr3, IPAddr4 };
            foreach (short p in parts) if (p < 0 || p > 255) return 32;
            string host = string.Join(".", Array.ConvertAll(parts, p => p.ToString()));
            var client = new TcpClient();
            try
            {
                if (!client.ConnectAsync(host, TCPIPPort).Wait(ConnectTimeout)) { client.Close(); return 34; }
            }
            catch (Exception) { client.Close(); return 31; }
            client.NoDelay = true;
            tcp = client;
            return 0;
        }

        private short OpenSerial()
        {
            int baud;
            if (!int.TryParse(BaudRate.ToString().TrimStart('B'), out baud)) return 42;
            var port = new SerialPort("COM" + (int)Connection, baud,
                Parity == enumParity.ODD ? System.IO.Ports.Parity.Odd : Parity == enumParity.EVEN ? System.IO.Ports.Parity.Even : System.IO.Ports.Parity.None,
                DataBits == enumBits.Seven ? 7 : 8,
                StopBits == enumStopBits.Two ? System.IO.Ports.StopBits.Two : System.IO.Ports.StopBits.One);
            try { port.Open(); }
            catch (Exception) { port.Dispose(); return 47; }
            serial = port;
            return 0;
        }

        public void CloseConnection()
        {
            lock (io) Close();
        }

        private void Close()
        {
            if (tcp != null) { tcp.Close(); tcp = null; }
            if (serial != null) { serial.Close(); serial = null; }
        }

        // ---- request definitions ----

        private Request Slot(short handle)
        {
            lock (requests)
            {
                Request r;
                if (!requests.TryGetValue(handle, out r)) requests[handle] = r = new Request { Handle = handle };
                return r;
            }
        }

        private bool Define(short handle, byte function, short slave, int address, int quantity, int updateRate)
        {
            Request r = Slot(handle);
            // A repeating request keeps repeating, at the new rate when the definition gives another one.
            lock (r) if (r.Timer != null && r.UpdateRate != updateRate) r.Timer.Change(Math.Max(updateRate, 1), Math.Max(updateRate, 1));
            r.Function = function; r.Slave = (byte)slave; r.Address = address; r.Quantity = quantity; r.UpdateRate = updateRate;
            return true;
        }

        // The wrapper's parameter names are the ones the program passes by name (OpenLoop:
        // ReadHoldingRegisters(..., Tag1:=quantity, Timeout:=update rate), UpdateOnce(Tag:=handle)).
        public bool ReadHoldingRegisters(short Handle, short SlaveID, int Address, short Tag1, int Timeout) { return Define(Handle, 3, SlaveID, Address, Tag1, Timeout); }
        public bool ReadCoilStatus(short Handle, short SlaveID, int Address, short Quantity, int UpdateRate) { return Define(Handle, 1, SlaveID, Address, Quantity, UpdateRate); }
        public bool PresetSingleRegister(short Handle, short SlaveID, int Address, int Timeout) { return Define(Handle, 6, SlaveID, Address, 1, Timeout); }
        public bool PresetMultipleRegisters(short Handle, short SlaveID, int Address, short Quantity, int Timeout) { return Define(Handle, 16, SlaveID, Address, Quantity, Timeout); }

        // ---- buffer access ----

        public short get_Register(short Handle, short Index) { return Slot(Handle).Buffer[Index]; }
        public void set_Register(short Handle, short Index, short value) { Slot(Handle).Buffer[Index] = value; }

        public float get_Float(short Handle, short Index)
        {
            short[] b = Slot(Handle).Buffer;
            return BitConverter.ToSingle(BitConverter.GetBytes((b[2 * Index] & 0xFFFF) | ((b[2 * Index + 1] & 0xFFFF) << 16)), 0);
        }

        public void set_Float(short Handle, short Index, float value)
        {
            short[] b = Slot(Handle).Buffer;
            int bits = BitConverter.ToInt32(BitConverter.GetBytes(value), 0);
            b[2 * Index] = (short)bits; b[2 * Index + 1] = (short)(bits >> 16);
        }

        public short get_Coil(short Handle, short Index) { return Slot(Handle).Buffer[Index]; }
        public void set_Coil(short Handle, short Index, short value) { Slot(Handle).Buffer[Index] = value; }

        /// <summary>Register(handle, index), read and written as a property with parameters.</summary>
        public RegisterValues Register { get { return new RegisterValues(this); } }
        /// <summary>Float(handle, index): the index-th float of the block, two registers, low word first.</summary>
        public FloatValues Float { get { return new FloatValues(this); } }
        /// <summary>Coil(handle, index): 0 or 1.</summary>
        public CoilValues Coil { get { return new CoilValues(this); } }

        public sealed class RegisterValues
        {
            private readonly AxMbaxp owner;
            internal RegisterValues(AxMbaxp owner) { this.owner = owner; }
            public short this[short Handle, short Index] { get { return owner.get_Register(Handle, Index); } set { owner.set_Register(Handle, Index, value); } }
        }

        public sealed class FloatValues
        {
            private readonly AxMbaxp owner;
            internal FloatValues(AxMbaxp owner) { this.owner = owner; }
            public float this[short Handle, short Index] { get { return owner.get_Float(Handle, Index); } set { owner.set_Float(Handle, Index, value); } }
        }

        public sealed class CoilValues
        {
            private readonly AxMbaxp owner;
            internal CoilValues(AxMbaxp owner) { this.owner = owner; }
            public short this[short Handle, short Index] { get { return owner.get_Coil(Handle, Index); } set { owner.set_Coil(Handle, Index, value); } }
        }

        // ---- running requests ----

        public bool IsBusy(short Handle) { Request r; lock (requests) requests.TryGetValue(Handle, out r); return r != null && r.Busy; }

        // A handle never defined has no result of its own: it gives the state of the link (0 while connected).
        public short GetResult(short Handle) { Request r; lock (requests) requests.TryGetValue(Handle, out r); return r == null ? (short)(IsConnected() ? 0 : 31) : r.Result; }

        public bool UpdateOnce(short Tag)
        {
            Request r; lock (requests) requests.TryGetValue(Tag, out r);
            return r != null && Enqueue(r);
        }

        public bool UpdateEnable(short Handle)
        {
            Request r; lock (requests) requests.TryGetValue(Handle, out r);
            if (r == null) return false;
            lock (r)
            {
                // A request already repeating is left as it is (UpdateEnable starts repeating, it does not restart it).
                if (r.Timer == null) r.Timer = new System.Threading.Timer(_ => Enqueue(r), null, 0, Math.Max(r.UpdateRate, 1));
            }
            return true;
        }

        public bool UpdateDisable(short Handle)
        {
            Request r; lock (requests) requests.TryGetValue(Handle, out r);
            if (r == null) return false;
            lock (r) { if (r.Timer != null) { r.Timer.Dispose(); r.Timer = null; } }
            return true;
        }

        private bool Enqueue(Request r)
        {
            lock (r)
            {
                if (r.Busy) return false;
                r.Busy = true;
            }
            lock (requests)
            {
                if (queue == null)
                {
                    queue = new BlockingCollection<Request>();
                    var worker = new Thread(Work) { IsBackground = true, Name = "AxMbaxp " + Name };
                    worker.Start(queue);
                }
                queue.Add(r);
            }
            return true;
        }

        private void Work(object state)
        {
            var q = (BlockingCollection<Request>)state;
            foreach (Request r in q.GetConsumingEnumerable())
            {
                short code;
                lock (io) code = Transact(r);
                r.Result = code;
                lastError = code;
                r.Busy = false;
                Raise(r.Handle, code);
                if (DelayBetweenPoll > 0) Thread.Sleep(DelayBetweenPoll);
            }
        }

        private void Raise(short handle, short code)
        {
            Action raise = () => { if (code == 0) events.ResultOk(handle); else events.ResultError(handle, code); };
            if (IsHandleCreated && !IsDisposed)
            {
                try { BeginInvoke(raise); return; } catch (InvalidOperationException) { }
            }
            if (context != null) context.Post(_ => raise(), null); else raise();
        }

        /// <summary>Builds the request PDU from the definition and buffer, sends it, and stores a read's answer.</summary>
        private short Transact(Request r)
        {
            if (!((tcp != null && tcp.Connected) || (serial != null && serial.IsOpen))) return 41;
            int qty = r.Quantity;
            var pdu = new List<byte> { r.Function, (byte)(r.Address >> 8), (byte)r.Address };
            switch (r.Function)
            {
                case 1:
                case 3: pdu.Add((byte)(qty >> 8)); pdu.Add((byte)qty); break;
                case 6: pdu.Add((byte)(r.Buffer[0] >> 8)); pdu.Add((byte)r.Buffer[0]); break;
                case 16:
                    pdu.Add((byte)(qty >> 8)); pdu.Add((byte)qty); pdu.Add((byte)(qty * 2));
                    for (int i = 0; i < qty; i++) { pdu.Add((byte)(r.Buffer[i] >> 8)); pdu.Add((byte)r.Buffer[i]); }
                    break;
            }
            byte[] answer;
            short code = tcp != null ? ExchangeTcp(r.Slave, pdu.ToArray(), out answer) : ExchangeRtu(r.Slave, pdu.ToArray(), out answer);
            if (code != 0) return code;
            if (answer[0] == (r.Function | 0x80)) return answer.Length > 1 ? answer[1] : (short)12;
            if (answer[0] != r.Function) return 12;
            if (r.Function == 3)
            {
                if (answer.Length < 2 + qty * 2 || answer[1] != qty * 2) return 13;
                for (int i = 0; i < qty; i++) r.Buffer[i] = (short)((answer[2 + i * 2] << 8) | answer[3 + i * 2]);
            }
            else if (r.Function == 1)
            {
                if (answer.Length < 2 + (qty + 7) / 8) return 13;
                for (int i = 0; i < qty; i++) r.Buffer[i] = (short)((answer[2 + i / 8] >> (i % 8)) & 1);
            }
            return 0;
        }

        private short ExchangeTcp(byte slave, byte[] pdu, out byte[] answer)
        {
            answer = null;
            ushort id = ++transaction;
            var frame = new byte[7 + pdu.Length];
            frame[0] = (byte)(id >> 8); frame[1] = (byte)id;
            frame[4] = (byte)((pdu.Length + 1) >> 8); frame[5] = (byte)(pdu.Length + 1); frame[6] = slave;
            Array.Copy(pdu, 0, frame, 7, pdu.Length);
            try
            {
                NetworkStream s = tcp.GetStream();
                s.ReadTimeout = Timeout;
                s.Write(frame, 0, frame.Length);
                var head = new byte[7];
                while (true)
                {
                    ReadExactly(s, head, 7);
                    int len = (head[4] << 8) | head[5];
                    var body = new byte[Math.Max(len - 1, 0)];
                    ReadExactly(s, body, body.Length);
                    if (((head[0] << 8) | head[1]) != id) continue;   // an answer to an earlier, timed-out request
                    if (body.Length == 0) return 13;
                    answer = body;
                    return 0;
                }
            }
            catch (IOException e) when (e.InnerException is SocketException se && (se.SocketErrorCode == SocketError.TimedOut || se.SocketErrorCode == SocketError.WouldBlock)) { return 10; }
            catch (Exception) { Close(); return 41; }
        }

        private static void ReadExactly(Stream s, byte[] buffer, int count)
        {
            for (int got = 0; got < count;)
            {
                int n = s.Read(buffer, got, count - got);
                if (n <= 0) throw new EndOfStreamException();
                got += n;
            }
        }

        private short ExchangeRtu(byte slave, byte[] pdu, out byte[] answer)
        {
            answer = null;
            var frame = new byte[pdu.Length + 3];
            frame[0] = slave;
            Array.Copy(pdu, 0, frame, 1, pdu.Length);
            ushort crc = Crc(frame, frame.Length - 2);
            frame[frame.Length - 2] = (byte)crc; frame[frame.Length - 1] = (byte)(crc >> 8);
            // Length of the answer: exception 5; read: 5 + byte count; write echo: 8.
            int expected = pdu[0] == 1 ? 5 + (((pdu[3] << 8) | pdu[4]) + 7) / 8 : pdu[0] == 3 ? 5 + ((pdu[3] << 8) | pdu[4]) * 2 : 8;
            try
            {
                serial.DiscardInBuffer();
                serial.ReadTimeout = Timeout;
                serial.Write(frame, 0, frame.Length);
                var buf = new byte[expected];
                int got = 0;
                while (got < expected)
                {
                    try { got += serial.Read(buf, got, expected - got); }
                    catch (TimeoutException) { return got == 0 ? (short)10 : (short)13; }
                    if (got >= 2 && (buf[1] & 0x80) != 0) expected = 5;
                }
                if (Crc(buf, expected - 2) != (buf[expected - 2] | (buf[expected - 1] << 8))) return 11;
                if (buf[0] != slave) return 12;
                answer = new byte[expected - 3];
                Array.Copy(buf, 1, answer, 0, answer.Length);
                return 0;
            }
            catch (Exception) { return 41; }
        }

        private static ushort Crc(byte[] data, int length)
        {
            ushort crc = 0xFFFF;
            for (int i = 0; i < length; i++)
            {
                crc ^= data[i];
                for (int b = 0; b < 8; b++) crc = (crc & 1) != 0 ? (ushort)((crc >> 1) ^ 0xA001) : (ushort)(crc >> 1);
            }
            return crc;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                lock (requests) foreach (Request r in requests.Values) lock (r) if (r.Timer != null) r.Timer.Dispose();
                lock (io) Close();
                lock (requests) if (queue != null) { queue.CompleteAdding(); queue = null; }
            }
            base.Dispose(disposing);
        }
    }
}
