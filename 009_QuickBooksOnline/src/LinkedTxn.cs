using System;
using System.CodeDom.Compiler;
using System.Xml.Serialization;
using System.ComponentModel;
using System.Diagnostics;

namespace QuickBooksOnline
{
	[Serializable()]
	[GeneratedCodeAttribute("xsd", "4.6.81.0")]
	[DebuggerStepThroughAttribute()]
	[DesignerCategoryAttribute("code")]
	[XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
	public class LinkedTxn
	{
		
		private string txnIdField;
		
		private string txnTypeField;
		
		private string txnLineIdField;

		
		public string TxnId
		{
			get
			{
				return this.txnIdField;
			}
			set
			{
				this.txnIdField = value;
			}
		}
		
		public string TxnType
		{
			get
			{
				return this.txnTypeField;
			}
			set
			{
				this.txnTypeField = value;
			}
		}
		
		public string TxnLineId
		{
			get
			{
				return this.txnLineIdField;
			}
			set
			{
				this.txnLineIdField = value;
			}
		}
	}
}
