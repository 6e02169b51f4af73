using EO.Base;
using EO.Internal;
using EO.Pdf;
using EO.WebBrowser;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Design;

#pragma warning disable 1591

namespace EO.WinForm
{
	[ToolboxBitmap(typeof(PdfViewer), "PdfViewer.bmp")]
	[Description("A control to display PDF file.")]
	public class PdfViewer : WebViewHost
	{
		/// <summary>
		/// Created once in the constructor and never replaced; every property and method below
		/// forwards to it, so it is always non-null after construction.
		/// </summary>
		PdfViewerWebContext webContext;

		#region Constructor

		public PdfViewer()
			: base(WebViewType.PdfViewer)
		{
			this.webContext = new PdfViewerWebContext(this);
		}

		#endregion

		#region EmptyHtml (property)

		/// <summary>
		/// The default attribute text must match the initial EmptyHtml of the web context,
		/// otherwise the designer serializes a value that was never changed.
		/// </summary>
		[DefaultValue("No PDF file loaded.")]
		[Description("Gets or sets the HTML to be displayed when the PdfViewer is empty.")]
		[Editor("System.ComponentModel.Design.MultilineStringEditor, System.Design", typeof(UITypeEditor))]
		public string EmptyHtml
		{
			get
			{
				return this.webContext.EmptyHtml;
			}
			set
			{
				this.webContext.EmptyHtml = value;
			}
		}

		#endregion
		#region IsEmpty (property)

		[Browsable(false)]
		[DefaultValue(false)]
		[Description("Gets a value indicating whether the PdfViewer is empty.")]
		public bool IsEmpty
		{
			get { return this.webContext.IsEmpty; }
		}

		#endregion

		#region LaunchUrl (event)

		[Description("Occurs when the PdfViewer needs to launch an external Url.")]
		public event LaunchUrlHandler LaunchUrl;

		protected override void OnLaunchAnchor(string url)
		{
			// A subscribed LaunchUrl handler takes over completely, so the system is never asked
			// to open the link even if the handler ignores it.
			if (this.LaunchUrl != null)
			{
				this.LaunchUrl(this, new LaunchUrlEventArgs(url));
			}
			else
			{
				Uri uri;
				// Only absolute http, https and mailto addresses are started here; relative,
				// malformed or other-scheme links such as file or javascript are dropped without
				// any action.
				if (Uri.TryCreate(url, UriKind.Absolute, out uri) && IsExternalLinkScheme(uri))
				{
					// Passes the normalized AbsoluteUri rather than the raw string, so the shell
					// receives the same address that was checked.
					Process.Start(uri.AbsoluteUri);
				}
			}
		}

		private static bool IsExternalLinkScheme(Uri uri)
		{
			return uri.Scheme == Uri.UriSchemeHttp
				|| uri.Scheme == Uri.UriSchemeHttps
				|| uri.Scheme == Uri.UriSchemeMailto;
		}

		#endregion

		/// <summary>
		/// Displays a PDF file in the control. 
		/// </summary><param name="url">Url of the PDF file to be displayed. If you want to display a local PDF file, url
		/// should starts with "file:///".
		/// </param><returns>The asynchronous task that loads the PDF file.
		/// </returns>
		public WaitableTask Load(string url)
		{
			return this.webContext.Load(url);
		}

		/// <summary>
		/// Displays a PDF file in the control. 
		/// </summary><param name="pdfData">The PDF file data to be displayed.
		/// </param><param name="fileName">The original filename of the PDF file.
		/// </param><returns>The asynchronous task that loads the PDF file.
		/// </returns>
		public WaitableTask Load(byte[] pdfData, string fileName = null)
		{
			return this.webContext.Load(pdfData, fileName);
		}

		/// <summary>
		/// Clears the PDF content and empties the PdfViewer.
		/// </summary>
		public void Clear()
		{
			this.webContext.Clear();
		}

		/// <summary>
		/// Prints the PDF file if it is loaded in the PdfViewer.
		/// </summary>
		/// <param name="printerSettings">The printer to be used.</param>
		/// <param name="pageSettings">Parameters for the printed document.</param>
		/// <returns>Returns the PrintPagesResult object in asynchronous task.</returns>
		public WaitableTask Print(System.Drawing.Printing.PrinterSettings printerSettings = null, System.Drawing.Printing.PageSettings pageSettings = null)
		{
			return this.webContext.Print(printerSettings, pageSettings);
		}

		/// <summary>
		/// Starts a text matching session.
		/// </summary>
		/// <param name="text">The text to be searched for.</param><param name="matchCase">Whether the text search should be case-sensitive.</param>
		/// <returns>
		/// Returns a <link>FindSession</link> object that allows you to retrieve the results of the search
		/// operation.
		/// </returns>
		public new FindSession StartFindSession(string text, bool matchCase = false)
		{
			return base.StartFindSession(text, matchCase);
		}

		/// <summary>
		/// Returning true enables text search for this control; the base class consults this before
		/// starting a find session.
		/// </summary>
		protected override bool SupportsFindText()
		{
			return true;
		}

		/// <summary>
		/// Shows or hides the UI element in PDF viewer.
		/// </summary>
		/// <param name="uiElement">The UI element.</param>
		/// <param name="show">Whether the UI element should be shown.</param>
		public void ShowUIElement(PdfViewerUIElement uiElement, bool show)
		{
			this.webContext.ShowUIElement(uiElement, show);
		}
	}
}
