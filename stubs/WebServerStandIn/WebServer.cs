// Stand-in for the web server that the program calls as http://<webserver setting>?operation=...
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;

namespace WebServerStandIn
{
	/// <summary>
	/// Answers the program's operations on 127.0.0.1, keeping the logged-in programs and their device data in memory.
	/// </summary>
	public class WebServer
	{
		/// <summary>
		/// Serve takes one request at a time on its background thread, and Answer does all its work
		/// under the lock on logins, so logins, data and lastId change only there; everything is
		/// kept in memory and is lost when the process ends.
		/// </summary>
		private class Login
		{
			public int Id;
			public string Company, Name, Ip, Password;
		}

		private readonly HttpListener listener = new HttpListener();
		private readonly List<Login> logins = new List<Login>();
		private readonly Dictionary<string, StringBuilder> data = new Dictionary<string, StringBuilder>();
		private readonly string latestVersion;
		private int lastId;

		public WebServer(int port, string latestVersion)
		{
			this.latestVersion = latestVersion;
			listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
		}

		public void Start()
		{
			listener.Start();
			new Thread(Serve) { IsBackground = true }.Start();
		}

		public void Stop()
		{
			listener.Close();
		}

		private void Serve()
		{
			while (true)
			{
				HttpListenerContext context;
				try
				{
					context = listener.GetContext();
				}
				catch (Exception)
				{
					return;
				}
				byte[] body = Encoding.UTF8.GetBytes(Answer(context.Request.QueryString, Form(context.Request)));
				context.Response.ContentType = body.Length > 0 && body[0] == '<' ? "text/html; charset=utf-8" : "text/plain; charset=utf-8";
				context.Response.KeepAlive = false;
				context.Response.ContentLength64 = body.Length;
				context.Response.OutputStream.Write(body, 0, body.Length);
				context.Response.Close();
			}
		}

		/// <summary>
		/// The fields of a form-encoded request body (loginServer posts its password so).
		/// </summary>
		private static NameValueCollection Form(HttpListenerRequest request)
		{
			var form = new NameValueCollection();
			if (!request.HasEntityBody) return form;
			using (var reader = new StreamReader(request.InputStream, request.ContentEncoding))
				foreach (string pair in reader.ReadToEnd().Split('&'))
				{
					int eq = pair.IndexOf('=');
					if (eq > 0) form[WebUtility.UrlDecode(pair.Substring(0, eq))] = WebUtility.UrlDecode(pair.Substring(eq + 1));
				}
			return form;
		}

		/// <summary>
		/// The answer to one request (q its query string, form its body's fields); a line of "0" where there is nothing.
		/// </summary>
		private string Answer(NameValueCollection q, NameValueCollection form)
		{
			string operation = q["operation"] ?? "";
			lock (logins)
			{
				Login login;
				StringBuilder kept;
				switch (operation)
				{
					case "loginServer":
						logins.RemoveAll(l => l.Company == q["company_id"] && l.Name == q["computer_name"]);
						login = new Login { Id = ++lastId, Company = q["company_id"], Name = q["computer_name"], Ip = q["computer_ip"], Password = form["password"] };
						logins.Add(login);
						Console.WriteLine("loginServer: {0} ({1}) has id {2}", login.Name, login.Ip, login.Id);
						return login.Id.ToString();
					case "logoutServer":
						Console.WriteLine("logoutServer: id {0}", q["id"]);
						logins.RemoveAll(l => l.Id.ToString() == q["id"]);
						return "1";
					case "loginClient":
						return string.Concat(logins.Where(l => l.Company == q["company_id"]).Select(l => l.Name + "|" + l.Ip + "\r\n"));
					case "askForPassword":
						login = logins.Find(l => l.Company == q["company_id"] && l.Name == q["computer_name"]);
						return login == null ? "|0" : login.Password + "|" + login.Id;
					case "writeData":
						string key = q["server_id"] + "/" + q["type"];
						// Values for one server_id and type pile up, each write ending in '|',
						// until askForData returns the whole text and empties it, or a write with
						// clear_table True starts it afresh.
						if (!data.TryGetValue(key, out kept) || q["clear_table"] == "True") data[key] = kept = new StringBuilder();
						kept.Append(q["data"]).Append('|');
						Console.WriteLine("writeData: server {0}, {1} values: {2}", q["server_id"], q["data"].Split('|').Length, q["data"].Length > 60 ? q["data"].Substring(0, 60) + "..." : q["data"]);
						return "1";
					case "askForData":
						if (!data.TryGetValue(q["server_id"] + "/" + q["type"], out kept) || kept.Length == 0) return "0";
						string text = kept.ToString();
						kept.Clear();
						return text;
					case "latestVersion":
						return latestVersion;
					case "versionHistory":
						Console.WriteLine("versionHistory: asked from version {0}", q["version"]);
						return "<html><body><h3>ZALNOLIA " + latestVersion + "</h3><p>Version history</p><p>" + latestVersion
							+ ": the latest version.</p><p>" + WebUtility.HtmlEncode(q["version"]) + ": the version in use.</p></body></html>";
					default:
						return "0";
				}
			}
		}
	}
}
