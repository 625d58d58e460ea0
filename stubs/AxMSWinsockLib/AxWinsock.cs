// STAND-IN: a small working replacement for the Winsock ActiveX control, on .NET sockets. It is a
// Control with the members the live-listening window calls: Connect makes a TCP connection
// (ConnectEvent when it is up), Bind receives UDP datagrams on LocalPort, SendData sends on the
// TCP connection, DataArrival tells of received data (GetData hands it over), CtlState follows the
// control's state numbers. Events are raised on the UI thread.
namespace AxMSWinsockLib
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Net;
    using System.Net.Sockets;
    using System.Text;
    using System.Threading;
    using System.Windows.Forms;

    public delegate void DMSWinsockControlEvents_DataArrivalEventHandler(object sender, DMSWinsockControlEvents_DataArrivalEvent e);

    public class DMSWinsockControlEvents_DataArrivalEvent
    {
        public int bytesTotal;

        public DMSWinsockControlEvents_DataArrivalEvent(int bytesTotal)
        {
            this.bytesTotal = bytesTotal;
        }
    }

    public class AxWinsock : Control, ISupportInitialize
    {
        private const short Closed = 0, Open = 1, Connecting = 6, Connected = 7, Error = 9;

        private readonly Queue<byte[]> recebidos = new Queue<byte[]>();
        private readonly SynchronizationContext contexto;
        private TcpClient tcp;
        private UdpClient udp;
        private volatile short estado = Closed;

        public AxWinsock()
        {
            contexto = SynchronizationContext.Current ?? new WindowsFormsSynchronizationContext();
        }

        public event EventHandler ConnectEvent;
        public event DMSWinsockControlEvents_DataArrivalEventHandler DataArrival;

        /// <summary>
        /// OcxState is only stored and never read in this stub, whereas AxHost applies the
        /// persisted state to the control it hosts.
        /// </summary>
        [Browsable(false)]
        public AxHost.State OcxState { get; set; }

        public int LocalPort { get; set; }

        public short CtlState
        {
            get { return estado; }
        }

        /// <summary>Receives UDP datagrams on LocalPort.</summary>
        public void Bind(object LocalPort = null, object LocalIP = null)
        {
            // LocalIP is ignored here and the socket binds to every local address, unlike the
            // Winsock control, which binds to LocalIP when it is given.
            if (LocalPort != null) this.LocalPort = Convert.ToInt32(LocalPort);
            if (udp != null) return;
            var socket = new UdpClient();
            socket.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
            socket.Client.Bind(new IPEndPoint(IPAddress.Any, this.LocalPort));
            udp = socket;
            estado = Open;
            new Thread(() => Recebe(socket)) { IsBackground = true }.Start();
        }

        /// <summary>Connects over TCP; CtlState is Connecting until the connection is up.</summary>
        public void Connect(object RemoteHost = null, object RemotePort = null)
        {
            Close();
            var cliente = new TcpClient();
            if (LocalPort > 0)
            {
                try
                {
                    cliente.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
                    cliente.Client.Bind(new IPEndPoint(IPAddress.Any, LocalPort));
                }
                catch (SocketException)
                {
                }
            }
            tcp = cliente;
            estado = Connecting;
            string host = Convert.ToString(RemoteHost);
            int porta = Convert.ToInt32(RemotePort);
            new Thread(() =>
            {
                try
                {
                    cliente.Connect(host, porta);
                    estado = Connected;
                    Levanta(() => { if (ConnectEvent != null) ConnectEvent(this, EventArgs.Empty); });
                    Recebe(cliente);
                }
                catch (Exception)
                {
                    if (tcp == cliente) estado = Error;
                }
            }) { IsBackground = true }.Start();
        }

        /// <summary>
        /// Only the TCP connection is written here; the Winsock control in UDP mode also sends a
        /// datagram to RemoteHost and RemotePort, which this stub cannot do.
        /// </summary>
        public void SendData(object data)
        {
            if (tcp == null || estado != Connected) throw new InvalidOperationException("Wrong protocol or connection state for the requested transaction or request");
            byte[] bytes = data as byte[] ?? Encoding.ASCII.GetBytes(Convert.ToString(data));
            tcp.GetStream().Write(bytes, 0, bytes.Length);
        }

        /// <summary>Hands over the oldest data received (a byte array; a string when asked with vbString, 8).</summary>
        public void GetData(ref object data, object type = null, object maxLen = null)
        {
            byte[] bytes;
            lock (recebidos)
            {
                bytes = recebidos.Count > 0 ? recebidos.Dequeue() : new byte[0];
            }
            // maxLen is ignored and the whole oldest chunk is returned, unlike the Winsock
            // control, which retrieves at most maxLen bytes when maxLen is given.
            data = type != null && Convert.ToInt32(type) == 8 ? (object)Encoding.ASCII.GetString(bytes) : bytes;
        }

        public new void Close()
        {
            estado = Closed;
            if (tcp != null)
            {
                tcp.Close();
                tcp = null;
            }
            if (udp != null)
            {
                udp.Close();
                udp = null;
            }
            lock (recebidos)
            {
                recebidos.Clear();
            }
        }

        private void Recebe(UdpClient socket)
        {
            var remetente = new IPEndPoint(IPAddress.Any, 0);
            try
            {
                while (true)
                {
                    Entrega(socket.Receive(ref remetente));
                }
            }
            catch (Exception)
            {
            }
        }

        private void Recebe(TcpClient cliente)
        {
            var buffer = new byte[4096];
            try
            {
                NetworkStream fluxo = cliente.GetStream();
                int lidos;
                while ((lidos = fluxo.Read(buffer, 0, buffer.Length)) > 0)
                {
                    var parte = new byte[lidos];
                    Array.Copy(buffer, parte, lidos);
                    Entrega(parte);
                }
            }
            catch (Exception)
            {
            }
            if (tcp == cliente) estado = Closed;
        }

        private void Entrega(byte[] dados)
        {
            lock (recebidos)
            {
                recebidos.Enqueue(dados);
            }
            Levanta(() => { if (DataArrival != null) DataArrival(this, new DMSWinsockControlEvents_DataArrivalEvent(dados.Length)); });
        }

        private void Levanta(Action acao)
        {
            if (IsHandleCreated)
            {
                try
                {
                    BeginInvoke(acao);
                    return;
                }
                catch (InvalidOperationException)
                {
                }
            }
            contexto.Post(_ => acao(), null);
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }
    }
}
