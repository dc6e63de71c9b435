// Stand-in for the Irc.Networking library's ClientSocket (a TCP client socket with text events).
using System;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace Irc.Networking
{
	/// <summary>
	/// One TCP connection: what arrives is buffered and announced by DataArrival (on a background thread).
	/// </summary>
	public class ClientSocket
	{
		public enum TextEncodingTypes
		{
			String
		}

		private Socket sock;
		private readonly StringBuilder arrived = new StringBuilder();

		public event EventHandler DataArrival;

		internal event EventHandler ConnectionClosed;

		public ClientSocket()
		{
		}

		internal ClientSocket(Socket accepted)
		{
			sock = accepted;
			RemoteHost = ((IPEndPoint)accepted.RemoteEndPoint).Address.ToString();
		}

		internal void StartReceiving()
		{
			Socket s = sock;
			new Thread(() => Receive(s)) { IsBackground = true }.Start();
		}

		internal string RemoteHost { get; private set; }

		public bool Connected
		{
			get { return sock != null && sock.Connected; }
		}

		public void SendText(string text)
		{
			sock.Send(Encoding.Default.GetBytes(text));
		}

		public string GetArrivedText()
		{
			return GetArrivedText(true, TextEncodingTypes.String);
		}

		/// <summary>
		/// The text received so far; clearBuffer removes it from the buffer.
		/// </summary>
		public string GetArrivedText(bool clearBuffer, TextEncodingTypes encoding)
		{
			lock (arrived)
			{
				string text = arrived.ToString();
				if (clearBuffer) arrived.Clear();
				return text;
			}
		}

		public void Close()
		{
			Close(false);
		}

		/// <summary>
		/// graceful shuts the connection down (sending what is queued) before closing it.
		/// </summary>
		public void Close(bool graceful)
		{
			Socket s = sock;
			sock = null;
			if (s == null) return;
			try
			{
				if (graceful && s.Connected) s.Shutdown(SocketShutdown.Both);
			}
			catch (SocketException)
			{
			}
			s.Close();
		}

		private void Receive(Socket s)
		{
			byte[] buffer = new byte[4096];
			try
			{
				int n;
				while ((n = s.Receive(buffer)) > 0)
				{
					lock (arrived) arrived.Append(Encoding.Default.GetString(buffer, 0, n));
					DataArrival?.Invoke(this, EventArgs.Empty);
				}
			}
			catch (SocketException)
			{
			}
			catch (ObjectDisposedException)
			{
			}
			if (sock == s) Close();
			ConnectionClosed?.Invoke(this, EventArgs.Empty);
		}
	}
}
