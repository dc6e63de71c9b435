// Stand-in for the Irc.Networking library's ServerSocket (a TCP listener that keeps its clients).
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace Irc.Networking
{
	/// <summary>
	/// Listens on a port; each incoming connection raises ConnectionRequest and waits for Accept. Events come on background threads.
	/// </summary>
	public class ServerSocket
	{
		public class ServerSocketEventArgs : EventArgs
		{
			public ServerSocketEventArgs(ClientSocket client)
			{
				ClientSocket = client;
				RemoteHost = client.RemoteHost;
			}

			public string RemoteHost { get; private set; }

			public ClientSocket ClientSocket { get; private set; }
		}

		private TcpListener listener;
		private readonly Queue<Socket> pending = new Queue<Socket>();
		private readonly List<ClientSocket> clients = new List<ClientSocket>();

		public event EventHandler ConnectionRequest;

		public event EventHandler<ServerSocketEventArgs> ClientConnectSuccess;

		public event EventHandler<ServerSocketEventArgs> ClientConnectionClosed;

		public event EventHandler<ServerSocketEventArgs> DataArrivalFromClient;

		public bool Listening
		{
			get { return listener != null; }
		}

		public void Listen(int port)
		{
			TcpListener l = new TcpListener(IPAddress.Any, port);
			l.Start();
			listener = l;
			new Thread(() => AcceptLoop(l)) { IsBackground = true }.Start();
		}

		/// <summary>
		/// Takes the oldest waiting connection as a client.
		/// </summary>
		public void Accept()
		{
			Socket s;
			lock (pending)
			{
				if (pending.Count == 0) return;
				s = pending.Dequeue();
			}
			ClientSocket client = new ClientSocket(s);
			ServerSocketEventArgs args = new ServerSocketEventArgs(client);
			client.DataArrival += (o, e) => DataArrivalFromClient?.Invoke(this, args);
			client.ConnectionClosed += (o, e) =>
			{
				lock (clients) clients.Remove(client);
				ClientConnectionClosed?.Invoke(this, args);
			};
			lock (clients) clients.Add(client);
			ClientConnectSuccess?.Invoke(this, args);
			client.StartReceiving();
		}

		public void SendToAllClients(string text)
		{
			foreach (ClientSocket c in GetAllClients()) c.SendText(text);
		}

		/// <summary>
		/// The client connected from remoteHost (its IP address), or Nothing.
		/// </summary>
		public ClientSocket GetClient(string remoteHost)
		{
			return GetAllClients().Find(c => c.RemoteHost == remoteHost);
		}

		public List<ClientSocket> GetAllClients()
		{
			lock (clients) return new List<ClientSocket>(clients);
		}

		/// <summary>
		/// Stops listening and closes every client.
		/// </summary>
		public void Close()
		{
			TcpListener l = listener;
			listener = null;
			if (l != null) l.Stop();
			lock (pending)
			{
				while (pending.Count > 0) pending.Dequeue().Close();
			}
			foreach (ClientSocket c in GetAllClients()) c.Close();
		}

		private void AcceptLoop(TcpListener l)
		{
			try
			{
				while (true)
				{
					Socket s = l.AcceptSocket();
					lock (pending) pending.Enqueue(s);
					ConnectionRequest?.Invoke(this, EventArgs.Empty);
				}
			}
			catch (SocketException)
			{
			}
			catch (ObjectDisposedException)
			{
			}
		}
	}
}
