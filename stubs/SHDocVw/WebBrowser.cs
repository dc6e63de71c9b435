// Stand-in for the Microsoft Internet Controls (shdocvw.dll) WebBrowser control.
using System;
using System.ComponentModel;
using System.Net;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace SHDocVw
{
	/// <summary>
	/// A managed control in place of the ActiveX browser: Navigate fetches the page over HTTP and shows its text.
	/// </summary>
	public class WebBrowser : Control, ISupportInitialize
	{
		private readonly TextBox page = new TextBox();

		public WebBrowser()
		{
			page.Multiline = true;
			page.ReadOnly = true;
			page.ScrollBars = ScrollBars.Vertical;
			page.Dock = DockStyle.Fill;
			Controls.Add(page);
		}

		/// <summary>
		/// The designer's saved ActiveX state; kept, not used.
		/// </summary>
		public AxHost.State OcxState { get; set; }

		public ContainerControl ContainingControl { get; set; }

		/// <summary>
		/// Boolean, as on an ActiveX wrapper.
		/// </summary>
		public new bool RightToLeft
		{
			get { return base.RightToLeft == System.Windows.Forms.RightToLeft.Yes; }
			set { base.RightToLeft = value ? System.Windows.Forms.RightToLeft.Yes : System.Windows.Forms.RightToLeft.No; }
		}

		public void BeginInit()
		{
		}

		public void EndInit()
		{
		}

		public void Navigate(string URL)
		{
			page.Text = URL;
			WebClient client = new WebClient();
			client.DownloadStringCompleted += (s, e) =>
			{
				page.Text = e.Error != null ? e.Error.Message : PlainText(e.Result);
				client.Dispose();
			};
			client.DownloadStringAsync(new Uri(URL));
		}

		private static string PlainText(string html)
		{
			string text = Regex.Replace(html, @"<(script|style)[^>]*>.*?</\1>", "", RegexOptions.IgnoreCase | RegexOptions.Singleline);
			text = Regex.Replace(text, @"<(br|/p|/div|/tr|/h\d|/li)[^>]*>", "\r\n", RegexOptions.IgnoreCase);
			text = Regex.Replace(text, "<[^>]*>", "");
			return Regex.Replace(WebUtility.HtmlDecode(text).Trim(), "\r?\n", "\r\n");
		}
	}

	/// <summary>
	/// The class the designer creates.
	/// </summary>
	public class WebBrowserClass : WebBrowser
	{
	}
}
