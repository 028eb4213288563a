// Stand-in for the MQTTnet 3.x client (MqttFactory, IMqttClient, option and message builders), which is not
// served for net48: a small MQTT 3.1.1 client over TCP with only the members ProfileUtility calls.
// CONNECT (clean session, user/password), PUBLISH QoS 0/1 with retain, PUBACK, SUBSCRIBE, PINGREQ, DISCONNECT;
// received PUBLISH packets go to the handler given with UseApplicationMessageReceivedHandler.
using System;
using System.Collections.Concurrent;
using System.IO;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Threading.Tasks;
using MQTTnet.Client;
using MQTTnet.Client.Options;
using MQTTnet.Protocol;

namespace MQTTnet.Protocol
{
    public enum MqttQualityOfServiceLevel { AtMostOnce = 0, AtLeastOnce = 1, ExactlyOnce = 2 }
}

namespace MQTTnet
{
    public class MqttApplicationMessage
    {
        public string Topic { get; set; }
        public byte[] Payload { get; set; }
        public MqttQualityOfServiceLevel QualityOfServiceLevel { get; set; }
        public bool Retain { get; set; }
    }

    public class MqttApplicationMessageBuilder
    {
        private readonly MqttApplicationMessage _message = new MqttApplicationMessage { Payload = new byte[0] };
        public MqttApplicationMessageBuilder WithTopic(string topic) { _message.Topic = topic; return this; }
        public MqttApplicationMessageBuilder WithPayload(string payload) { _message.Payload = Encoding.UTF8.GetBytes(payload ?? ""); return this; }
        public MqttApplicationMessageBuilder WithPayload(byte[] payload) { _message.Payload = payload ?? new byte[0]; return this; }
        public MqttApplicationMessageBuilder WithAtLeastOnceQoS() { _message.QualityOfServiceLevel = MqttQualityOfServiceLevel.AtLeastOnce; return this; }
        public MqttApplicationMessageBuilder WithRetainFlag(bool value = true) { _message.Retain = value; return this; }
        public MqttApplicationMessage Build()
        {
            if (string.IsNullOrEmpty(_message.Topic)) throw new InvalidOperationException("Topic is not set.");
            return _message;
        }
    }

    public class MqttApplicationMessageReceivedEventArgs : EventArgs
    {
        public MqttApplicationMessageReceivedEventArgs(string clientId, MqttApplicationMessage applicationMessage)
        {
            ClientId = clientId;
            ApplicationMessage = applicationMessage;
        }
        public string ClientId { get; }
        public MqttApplicationMessage ApplicationMessage { get; }
    }

    public class MqttFactory
    {
        public IMqttClient CreateMqttClient() => new MqttClient();
    }
}

namespace MQTTnet.Client.Options
{
    public interface IMqttClientOptions
    {
        string ClientId { get; }
        string Server { get; }
        int Port { get; }
        string UserName { get; }
        string Password { get; }
        bool CleanSession { get; }
        TimeSpan KeepAlivePeriod { get; }
        TimeSpan CommunicationTimeout { get; }
    }

    public class MqttClientOptions : IMqttClientOptions
    {
        public string ClientId { get; set; } = Guid.NewGuid().ToString("N");
        public string Server { get; set; }
        public int Port { get; set; } = 1883;
        public string UserName { get; set; }
        public string Password { get; set; }
        public bool CleanSession { get; set; } = true;
        public TimeSpan KeepAlivePeriod { get; set; } = TimeSpan.FromSeconds(15);
        public TimeSpan CommunicationTimeout { get; set; } = TimeSpan.FromSeconds(10);
    }

    public class MqttClientOptionsBuilder
    {
        private readonly MqttClientOptions _options = new MqttClientOptions();
        public MqttClientOptionsBuilder WithClientId(string clientId) { _options.ClientId = clientId; return this; }
        public MqttClientOptionsBuilder WithTcpServer(string server, int? port = null) { _options.Server = server; _options.Port = port ?? 1883; return this; }
        public MqttClientOptionsBuilder WithCredentials(string username, string password) { _options.UserName = username; _options.Password = password; return this; }
        public MqttClientOptionsBuilder WithCleanSession(bool value = true) { _options.CleanSession = value; return this; }
        public IMqttClientOptions Build()
        {
            if (string.IsNullOrEmpty(_options.Server)) throw new InvalidOperationException("No server is set.");
            return _options;
        }
    }
}

namespace MQTTnet.Client
{
    public interface IMqttClient : IDisposable
    {
        bool IsConnected { get; }
        IMqttClientOptions Options { get; }
        Task ConnectAsync(IMqttClientOptions options, CancellationToken cancellationToken = default);
        Task ReconnectAsync();
        Task DisconnectAsync();
        Task PublishAsync(MqttApplicationMessage applicationMessage, CancellationToken cancellationToken = default);
        Task SubscribeAsync(string topic, MqttQualityOfServiceLevel qualityOfServiceLevel = MqttQualityOfServiceLevel.AtMostOnce);
        IMqttClient UseApplicationMessageReceivedHandler(Action<MqttApplicationMessageReceivedEventArgs> handler);
    }

    public class MqttClient : IMqttClient
    {
        private readonly object _sendLock = new object();
        private readonly ConcurrentDictionary<ushort, TaskCompletionSource<byte>> _pending = new ConcurrentDictionary<ushort, TaskCompletionSource<byte>>();
        private TcpClient _tcp;
        private Stream _stream;
        private Timer _pingTimer;
        private TaskCompletionSource<byte> _connAck;
        private Action<MqttApplicationMessageReceivedEventArgs> _received;
        private int _packetId;

        public bool IsConnected { get; private set; }
        public IMqttClientOptions Options { get; private set; }

        public IMqttClient UseApplicationMessageReceivedHandler(Action<MqttApplicationMessageReceivedEventArgs> handler)
        {
            _received = handler;
            return this;
        }

        public async Task ConnectAsync(IMqttClientOptions options, CancellationToken cancellationToken = default)
        {
            if (options == null) throw new ArgumentNullException(nameof(options));
            Close();
            Options = options;
            var tcp = new TcpClient();
            var connecting = tcp.ConnectAsync(options.Server, options.Port);
            // Cancelling the token ends the delay first, so cancellation surfaces here as a
            // TimeoutException. MQTTnet throws OperationCanceledException on cancellation and
            // MqttCommunicationTimedOutException on timeout.
            if (await Task.WhenAny(connecting, Task.Delay(options.CommunicationTimeout, cancellationToken)).ConfigureAwait(false) != connecting)
            {
                tcp.Close();
                throw new TimeoutException($"Connecting to {options.Server}:{options.Port} timed out.");
            }
            await connecting.ConfigureAwait(false);
            _tcp = tcp;
            _stream = tcp.GetStream();
            var connAck = _connAck = new TaskCompletionSource<byte>(TaskCreationOptions.RunContinuationsAsynchronously);
            var stream = _stream;
            new Thread(() => ReadLoop(stream)) { IsBackground = true, Name = "MQTT reader" }.Start();

            var body = new MemoryStream();
            WriteString(body, "MQTT");
            body.WriteByte(4); // protocol level 3.1.1
            byte flags = (byte)(options.CleanSession ? 0x02 : 0);
            if (!string.IsNullOrEmpty(options.UserName)) flags |= 0x80;
            if (!string.IsNullOrEmpty(options.Password)) flags |= 0x40;
            body.WriteByte(flags);
            var keepAlive = (ushort)options.KeepAlivePeriod.TotalSeconds;
            body.WriteByte((byte)(keepAlive >> 8)); body.WriteByte((byte)keepAlive);
            WriteString(body, options.ClientId ?? "");
            if (!string.IsNullOrEmpty(options.UserName)) WriteString(body, options.UserName);
            if (!string.IsNullOrEmpty(options.Password)) WriteString(body, options.Password);
            Send(0x10, body.ToArray());

            if (await Task.WhenAny(connAck.Task, Task.Delay(options.CommunicationTimeout, cancellationToken)).ConfigureAwait(false) != connAck.Task)
            {
                Close();
                throw new TimeoutException("The server sent no CONNACK.");
            }
            var returnCode = await connAck.Task.ConfigureAwait(false);
            if (returnCode != 0)
            {
                Close();
                // A CONNACK with a non-zero return code gives an IOException in this stub. MQTTnet
                // throws MqttConnectingFailedException carrying the result code.
                throw new IOException($"The server refused the connection (CONNACK return code {returnCode}).");
            }
            IsConnected = true;
            if (keepAlive > 0)
            {
                var period = TimeSpan.FromSeconds(Math.Max(1, keepAlive / 2));
                _pingTimer = new Timer(_ => { try { Send(0xC0, new byte[0]); } catch { } }, null, period, period);
            }
        }

        public Task ReconnectAsync() => ConnectAsync(Options);

        public Task DisconnectAsync()
        {
            if (IsConnected)
            {
                try { Send(0xE0, new byte[0]); } catch { }
            }
            Close();
            return Task.CompletedTask;
        }

        public async Task PublishAsync(MqttApplicationMessage applicationMessage, CancellationToken cancellationToken = default)
        {
            if (!IsConnected) throw new InvalidOperationException("The MQTT client is not connected.");
            var qos = (int)applicationMessage.QualityOfServiceLevel;
            // QoS 2 throws here, whereas MQTTnet publishes it through the full PUBREC, PUBREL and
            // PUBCOMP exchange.
            if (qos > 1) throw new NotSupportedException("QoS 2 is not supported.");
            var body = new MemoryStream();
            WriteString(body, applicationMessage.Topic);
            TaskCompletionSource<byte> ack = null;
            if (qos == 1)
            {
                var id = NextPacketId();
                ack = _pending[id] = new TaskCompletionSource<byte>(TaskCreationOptions.RunContinuationsAsynchronously);
                body.WriteByte((byte)(id >> 8)); body.WriteByte((byte)id);
            }
            var payload = applicationMessage.Payload ?? new byte[0];
            body.Write(payload, 0, payload.Length);
            Send((byte)(0x30 | (qos << 1) | (applicationMessage.Retain ? 1 : 0)), body.ToArray());
            // The PUBACK wait ignores cancellationToken and only ends when the acknowledgement
            // arrives or Close fails it. MQTTnet honours the token.
            if (ack != null) await ack.Task.ConfigureAwait(false);
        }

        public async Task SubscribeAsync(string topic, MqttQualityOfServiceLevel qualityOfServiceLevel = MqttQualityOfServiceLevel.AtMostOnce)
        {
            if (!IsConnected) throw new InvalidOperationException("The MQTT client is not connected.");
            var id = NextPacketId();
            var ack = _pending[id] = new TaskCompletionSource<byte>(TaskCreationOptions.RunContinuationsAsynchronously);
            var body = new MemoryStream();
            body.WriteByte((byte)(id >> 8)); body.WriteByte((byte)id);
            WriteString(body, topic);
            body.WriteByte((byte)qualityOfServiceLevel);
            Send(0x82, body.ToArray());
            // A SUBACK failure code 0x80 throws an IOException in this stub. MQTTnet does not
            // throw for it and reports it in the result items that SubscribeAsync returns.
            if (await ack.Task.ConfigureAwait(false) == 0x80) throw new IOException($"The server refused the subscription to {topic}.");
        }

        public void Dispose() => Close();

        private ushort NextPacketId()
        {
            var id = (ushort)(Interlocked.Increment(ref _packetId) % 65535 + 1);
            return id;
        }

        private void ReadLoop(Stream stream)
        {
            try
            {
                while (true)
                {
                    var header = ReadByte(stream);
                    int length = 0, shift = 0, b;
                    do { b = ReadByte(stream); length |= (b & 0x7F) << shift; shift += 7; } while ((b & 0x80) != 0);
                    var body = new byte[length];
                    for (int read = 0; read < length;)
                    {
                        var n = stream.Read(body, read, length - read);
                        if (n <= 0) throw new EndOfStreamException();
                        read += n;
                    }
                    switch (header >> 4)
                    {
                        case 2: // CONNACK
                            _connAck?.TrySetResult(body[1]);
                            break;
                        case 3: // PUBLISH
                            OnPublish(header, body);
                            break;
                        case 4: // PUBACK
                        case 9: // SUBACK
                            var id = (ushort)((body[0] << 8) | body[1]);
                            if (_pending.TryRemove(id, out var tcs)) tcs.TrySetResult(length > 2 ? body[2] : (byte)0);
                            break;
                    }
                }
            }
            catch (Exception)
            {
                if (ReferenceEquals(stream, _stream)) Close();
            }
        }

        private void OnPublish(int header, byte[] body)
        {
            var qos = (header >> 1) & 3;
            var topicLength = (body[0] << 8) | body[1];
            var topic = Encoding.UTF8.GetString(body, 2, topicLength);
            var offset = 2 + topicLength;
            // For QoS 2 only a PUBREC goes out, and the read loop ignores an incoming PUBREL, so
            // no PUBCOMP is ever sent. MQTTnet completes that exchange before the message is
            // settled.
            if (qos > 0)
            {
                var id = new[] { body[offset], body[offset + 1] };
                offset += 2;
                Send(qos == 1 ? (byte)0x40 : (byte)0x50, id); // PUBACK, or PUBREC for QoS 2
            }
            var payload = new byte[body.Length - offset];
            Buffer.BlockCopy(body, offset, payload, 0, payload.Length);
            var message = new MqttApplicationMessage
            {
                Topic = topic,
                Payload = payload,
                QualityOfServiceLevel = (MqttQualityOfServiceLevel)qos,
                Retain = (header & 1) != 0
            };
            try { _received?.Invoke(new MqttApplicationMessageReceivedEventArgs(Options?.ClientId, message)); }
            catch (Exception) { }
        }

        private static int ReadByte(Stream stream)
        {
            var b = stream.ReadByte();
            if (b < 0) throw new EndOfStreamException();
            return b;
        }

        private static void WriteString(Stream s, string value)
        {
            var bytes = Encoding.UTF8.GetBytes(value);
            s.WriteByte((byte)(bytes.Length >> 8)); s.WriteByte((byte)bytes.Length);
            s.Write(bytes, 0, bytes.Length);
        }

        private void Send(byte header, byte[] body)
        {
            var packet = new MemoryStream();
            packet.WriteByte(header);
            var length = body.Length;
            do
            {
                var digit = (byte)(length % 128);
                length /= 128;
                if (length > 0) digit |= 0x80;
                packet.WriteByte(digit);
            } while (length > 0);
            packet.Write(body, 0, body.Length);
            lock (_sendLock)
            {
                var stream = _stream ?? throw new InvalidOperationException("The MQTT client is not connected.");
                stream.Write(packet.GetBuffer(), 0, (int)packet.Length);
                stream.Flush();
            }
        }

        private void Close()
        {
            IsConnected = false;
            _pingTimer?.Dispose();
            _pingTimer = null;
            lock (_sendLock)
            {
                _stream = null;
                _tcp?.Close();
                _tcp = null;
            }
            _connAck?.TrySetException(new IOException("The connection was closed."));
            foreach (var id in _pending.Keys)
                if (_pending.TryRemove(id, out var tcs)) tcs.TrySetException(new IOException("The connection was closed."));
        }
    }
}
