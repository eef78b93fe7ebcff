// Stand-in for Internet Explorer's COM document library (mshtml), which does not exist off
// Windows. Only the members that FinanceFrameworkNet calls: a document that loads a page over
// HTTP (HttpWebRequest, so http_proxy applies) and gives its text, links and images. The HTML
// is parsed by HtmlAgilityPack.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using System.Threading;
using HtmlAgilityPack;

namespace mshtml
{
	public interface IHTMLDocument2
	{
		void write(params object[] psarray);
		void close();
		string readyState { get; }
		HTMLElementCollection links { get; }
		HTMLElementCollection images { get; }
	}

	public interface IHTMLDocument4
	{
		IHTMLDocument2 createDocumentFromUrl(string bstrUrl, string bstrOptions);
	}

	public class HTMLDocument : IHTMLDocument2, IHTMLDocument4
	{
		private readonly StringBuilder written = new StringBuilder();
		private volatile string state = "loading";
		private Uri url;
		private string html = "";
		private HtmlDocument parsed;	// the page parsed once, on the first links or images

		public void write(params object[] psarray)
		{
			foreach (object o in psarray) written.Append(o);
		}

		public void close()
		{
			html = written.ToString();
			state = "complete";
		}

		/// <summary>"loading" until the page is read; stays so when the load fails.</summary>
		public string readyState { get { return state; } }

		public HTMLElement documentElement { get { return new HTMLElement(html, null, url); } }

		public HTMLElementCollection links { get { return Select("//a[@href]|//area[@href]"); } }

		public HTMLElementCollection images { get { return Select("//img"); } }

		/// <summary>A new document that loads the URL in the background.</summary>
		public IHTMLDocument2 createDocumentFromUrl(string bstrUrl, string bstrOptions)
		{
			HTMLDocument doc = new HTMLDocument();
			doc.url = new Uri(bstrUrl);
			ThreadPool.QueueUserWorkItem(delegate { doc.Load(); });
			return doc;
		}

		private void Load()
		{
			try
			{
				HttpWebRequest request = (HttpWebRequest)WebRequest.Create(url);
				using (HttpWebResponse response = (HttpWebResponse)request.GetResponse())
				using (Stream stream = response.GetResponseStream())
				{
					Encoding encoding = string.IsNullOrEmpty(response.CharacterSet)
						? Encoding.UTF8 : Encoding.GetEncoding(response.CharacterSet);
					using (StreamReader reader = new StreamReader(stream, encoding))
					{
						html = reader.ReadToEnd();
					}
				}
				state = "complete";
			}
			catch (Exception)
			{
			}
		}

		private HTMLElementCollection Select(string xpath)
		{
			if (parsed == null)
			{
				parsed = new HtmlDocument();
				parsed.LoadHtml(html);
			}
			List<HTMLElement> items = new List<HTMLElement>();
			HtmlNodeCollection nodes = parsed.DocumentNode.SelectNodes(xpath);
			if (nodes != null)
			{
				foreach (HtmlNode node in nodes) items.Add(new HTMLElement(node.OuterHtml, node, url));
			}
			return new HTMLElementCollection(items);
		}
	}

	public class HTMLElementCollection
	{
		private readonly List<HTMLElement> items;

		public HTMLElementCollection(List<HTMLElement> items) { this.items = items; }

		public int length { get { return items.Count; } }

		public HTMLElement this[int index] { get { return items[index]; } }
	}

	public class HTMLElement
	{
		private readonly HtmlNode node;
		private readonly Uri baseUrl;

		public HTMLElement(string outerHTML, HtmlNode node, Uri baseUrl)
		{
			this.outerHTML = outerHTML;
			this.node = node;
			this.baseUrl = baseUrl;
		}

		public string outerHTML { get; private set; }

		/// <summary>The text without tags, or null when there is none, as IE gives it.</summary>
		public string innerText
		{
			get
			{
				string text = HtmlEntity.DeEntitize(node.InnerText);
				return text.Length == 0 ? null : text;
			}
		}

		/// <summary>The link's absolute URL; for an image, its source's.</summary>
		public string href { get { return Absolute(node.Name == "img" ? "src" : "href"); } }

		public string src { get { return Absolute("src"); } }

		private string Absolute(string attribute)
		{
			string value = HtmlEntity.DeEntitize(node.GetAttributeValue(attribute, ""));
			return baseUrl == null ? value : new Uri(baseUrl, value).AbsoluteUri;
		}
	}
}
