using System;
using System.Xml;
using System.Xml.Serialization;
using System.Linq.Expressions;

namespace QuickBooksOnline
{
		[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
		[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
		[System.SerializableAttribute()]
		[System.Diagnostics.DebuggerStepThroughAttribute()]
		[System.ComponentModel.DesignerCategoryAttribute("code")]
		public class UOMConvUnit
		{
				
				private string nameField;
				
				private string abbrvField;
				
				private decimal convRatioField;
				
				private bool convRatioFieldSpecified;
		
				public string Name
				{
						get
						{
								return this.nameField;
						}
						set
						{
								this.nameField = value;
						}
				}
				
				public string Abbrv
				{
						get
						{
								return this.abbrvField;
						}
						set
						{
								this.abbrvField = value;
						}
				}
				
				public decimal ConvRatio
				{
						get
						{
								return this.convRatioField;
						}
						set
						{
								this.convRatioField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool ConvRatioSpecified
				{
						get
						{
								return this.convRatioFieldSpecified;
						}
						set
						{
								this.convRatioFieldSpecified = value;
						}
				}
		}

		[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
		[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
		[System.SerializableAttribute()]
		[System.Diagnostics.DebuggerStepThroughAttribute()]
		[System.ComponentModel.DesignerCategoryAttribute("code")]
		public class ReportPrefs
		{
				
				private ReportBasisEnum reportBasisField;
				
				private bool reportBasisFieldSpecified;
				
				private bool calcAgingReportFromTxnDateField;
				
				private bool calcAgingReportFromTxnDateFieldSpecified;
		
				public ReportBasisEnum ReportBasis
				{
						get
						{
								return this.reportBasisField;
						}
						set
						{
								this.reportBasisField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool ReportBasisSpecified
				{
						get
						{
								return this.reportBasisFieldSpecified;
						}
						set
						{
								this.reportBasisFieldSpecified = value;
						}
				}
				
				public bool CalcAgingReportFromTxnDate
				{
						get
						{
								return this.calcAgingReportFromTxnDateField;
						}
						set
						{
								this.calcAgingReportFromTxnDateField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool CalcAgingReportFromTxnDateSpecified
				{
						get
						{
								return this.calcAgingReportFromTxnDateFieldSpecified;
						}
						set
						{
								this.calcAgingReportFromTxnDateFieldSpecified = value;
						}
				}
		}

		[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
		[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
		[System.SerializableAttribute()]
		[System.Diagnostics.DebuggerStepThroughAttribute()]
		[System.ComponentModel.DesignerCategoryAttribute("code")]
		public class EmailMessagesPrefs
		{
				
				private NameValue[] nameValueField;
				
				private EmailMessage invoiceMessageField;
				
				private EmailMessage estimateMessageField;
				
				private EmailMessage salesReceiptMessageField;
				
				private EmailMessage statementMessageField;
		
				[System.Xml.Serialization.XmlElementAttribute("NameValue")]
				public NameValue[] NameValue
				{
						get
						{
								return this.nameValueField;
						}
						set
						{
								this.nameValueField = value;
						}
				}
				
				public EmailMessage InvoiceMessage
				{
						get
						{
								return this.invoiceMessageField;
						}
						set
						{
								this.invoiceMessageField = value;
						}
				}
				
				public EmailMessage EstimateMessage
				{
						get
						{
								return this.estimateMessageField;
						}
						set
						{
								this.estimateMessageField = value;
						}
				}
				
				public EmailMessage SalesReceiptMessage
				{
						get
						{
								return this.salesReceiptMessageField;
						}
						set
						{
								this.salesReceiptMessageField = value;
						}
				}
				
				public EmailMessage StatementMessage
				{
						get
						{
								return this.statementMessageField;
						}
						set
						{
								this.statementMessageField = value;
						}
				}
		}

		[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
		[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
		[System.SerializableAttribute()]
		[System.Diagnostics.DebuggerStepThroughAttribute()]
		[System.ComponentModel.DesignerCategoryAttribute("code")]
		public class NameValue
		{
				
				private string nameField;
				
				private string valueField;
		
				public string Name
				{
						get
						{
								return this.nameField;
						}
						set
						{
								this.nameField = value;
						}
				}
				
				public string Value
				{
						get
						{
								return this.valueField;
						}
						set
						{
								this.valueField = value;
						}
				}
		}

		[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
		[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
		[System.SerializableAttribute()]
		[System.Diagnostics.DebuggerStepThroughAttribute()]
		[System.ComponentModel.DesignerCategoryAttribute("code")]
		public class EmailMessage
		{
				
				private string subjectField;
				
				private string messageField;
		
				public string Subject
				{
						get
						{
								return this.subjectField;
						}
						set
						{
								this.subjectField = value;
						}
				}
				
				public string Message
				{
						get
						{
								return this.messageField;
						}
						set
						{
								this.messageField = value;
						}
				}
		}

		[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
		[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
		[System.SerializableAttribute()]
		[System.Diagnostics.DebuggerStepThroughAttribute()]
		[System.ComponentModel.DesignerCategoryAttribute("code")]
		public class TimeTrackingPrefs
		{
				
				private bool useServicesField;
				
				private bool useServicesFieldSpecified;
				
				private ReferenceType defaultTimeItemField;
				
				private bool billCustomersField;
				
				private bool billCustomersFieldSpecified;
				
				private bool showBillRateToAllField;
				
				private bool showBillRateToAllFieldSpecified;
				
				private WeekEnum workWeekStartDateField;
				
				private bool workWeekStartDateFieldSpecified;
				
				private bool timeTrackingEnabledField;
				
				private bool timeTrackingEnabledFieldSpecified;
				
				private bool markTimeEntriesBillableField;
				
				private bool markTimeEntriesBillableFieldSpecified;
				
				private bool markExpensesAsBillableField;
				
				private bool markExpensesAsBillableFieldSpecified;
		
				public bool UseServices
				{
						get
						{
								return this.useServicesField;
						}
						set
						{
								this.useServicesField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool UseServicesSpecified
				{
						get
						{
								return this.useServicesFieldSpecified;
						}
						set
						{
								this.useServicesFieldSpecified = value;
						}
				}
				
				public ReferenceType DefaultTimeItem
				{
						get
						{
								return this.defaultTimeItemField;
						}
						set
						{
								this.defaultTimeItemField = value;
						}
				}
				
				public bool BillCustomers
				{
						get
						{
								return this.billCustomersField;
						}
						set
						{
								this.billCustomersField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool BillCustomersSpecified
				{
						get
						{
								return this.billCustomersFieldSpecified;
						}
						set
						{
								this.billCustomersFieldSpecified = value;
						}
				}
				
				public bool ShowBillRateToAll
				{
						get
						{
								return this.showBillRateToAllField;
						}
						set
						{
								this.showBillRateToAllField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool ShowBillRateToAllSpecified
				{
						get
						{
								return this.showBillRateToAllFieldSpecified;
						}
						set
						{
								this.showBillRateToAllFieldSpecified = value;
						}
				}
				
				public WeekEnum WorkWeekStartDate
				{
						get
						{
								return this.workWeekStartDateField;
						}
						set
						{
								this.workWeekStartDateField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool WorkWeekStartDateSpecified
				{
						get
						{
								return this.workWeekStartDateFieldSpecified;
						}
						set
						{
								this.workWeekStartDateFieldSpecified = value;
						}
				}
				
				public bool TimeTrackingEnabled
				{
						get
						{
								return this.timeTrackingEnabledField;
						}
						set
						{
								this.timeTrackingEnabledField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool TimeTrackingEnabledSpecified
				{
						get
						{
								return this.timeTrackingEnabledFieldSpecified;
						}
						set
						{
								this.timeTrackingEnabledFieldSpecified = value;
						}
				}
				
				public bool MarkTimeEntriesBillable
				{
						get
						{
								return this.markTimeEntriesBillableField;
						}
						set
						{
								this.markTimeEntriesBillableField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool MarkTimeEntriesBillableSpecified
				{
						get
						{
								return this.markTimeEntriesBillableFieldSpecified;
						}
						set
						{
								this.markTimeEntriesBillableFieldSpecified = value;
						}
				}
				
				public bool MarkExpensesAsBillable
				{
						get
						{
								return this.markExpensesAsBillableField;
						}
						set
						{
								this.markExpensesAsBillableField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool MarkExpensesAsBillableSpecified
				{
						get
						{
								return this.markExpensesAsBillableFieldSpecified;
						}
						set
						{
								this.markExpensesAsBillableFieldSpecified = value;
						}
				}
		}

		[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
		[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
		[System.SerializableAttribute()]
		[System.Diagnostics.DebuggerStepThroughAttribute()]
		[System.ComponentModel.DesignerCategoryAttribute("code")]
		public class VendorAndPurchasesPrefs
		{
				
				private bool enableBillsField;
				
				private bool enableBillsFieldSpecified;
				
				private bool trackingByCustomerField;
				
				private bool trackingByCustomerFieldSpecified;
				
				private bool billableExpenseTrackingField;
				
				private bool billableExpenseTrackingFieldSpecified;
				
				private ReferenceType defaultTermsField;
				
				private decimal defaultMarkupField;
				
				private bool defaultMarkupFieldSpecified;
				
				private ReferenceType defaultMarkupAccountField;
				
				private bool automaticBillPaymentField;
				
				private bool automaticBillPaymentFieldSpecified;
				
				private CustomFieldDefinition[] pOCustomFieldField;
				
				private string msgToVendorsField;

				private bool usingInventoryField;

				private bool usingInventoryFieldSpecified;

				private bool usingMultiLocationInventoryField;

				private bool usingMultiLocationInventoryFieldSpecified;

				private int daysBillsAreDueField;
				
				private bool daysBillsAreDueFieldSpecified;
				private ReferenceType discountAccountRefField;




				public bool EnableBills
				{
						get
						{
								return this.enableBillsField;
						}
						set
						{
								this.enableBillsField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool EnableBillsSpecified
				{
						get
						{
								return this.enableBillsFieldSpecified;
						}
						set
						{
								this.enableBillsFieldSpecified = value;
						}
				}
				
				public bool TrackingByCustomer
				{
						get
						{
								return this.trackingByCustomerField;
						}
						set
						{
								this.trackingByCustomerField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool TrackingByCustomerSpecified
				{
						get
						{
								return this.trackingByCustomerFieldSpecified;
						}
						set
						{
								this.trackingByCustomerFieldSpecified = value;
						}
				}
				
				public bool BillableExpenseTracking
				{
						get
						{
								return this.billableExpenseTrackingField;
						}
						set
						{
								this.billableExpenseTrackingField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool BillableExpenseTrackingSpecified
				{
						get
						{
								return this.billableExpenseTrackingFieldSpecified;
						}
						set
						{
								this.billableExpenseTrackingFieldSpecified = value;
						}
				}
				
				public ReferenceType DefaultTerms
				{
						get
						{
								return this.defaultTermsField;
						}
						set
						{
								this.defaultTermsField = value;
						}
				}
				
				public decimal DefaultMarkup
				{
						get
						{
								return this.defaultMarkupField;
						}
						set
						{
								this.defaultMarkupField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool DefaultMarkupSpecified
				{
						get
						{
								return this.defaultMarkupFieldSpecified;
						}
						set
						{
								this.defaultMarkupFieldSpecified = value;
						}
				}
				
				public ReferenceType DefaultMarkupAccount
				{
						get
						{
								return this.defaultMarkupAccountField;
						}
						set
						{
								this.defaultMarkupAccountField = value;
						}
				}
				
				public bool AutomaticBillPayment
				{
						get
						{
								return this.automaticBillPaymentField;
						}
						set
						{
								this.automaticBillPaymentField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool AutomaticBillPaymentSpecified
				{
						get
						{
								return this.automaticBillPaymentFieldSpecified;
						}
						set
						{
								this.automaticBillPaymentFieldSpecified = value;
						}
				}
				
				[System.Xml.Serialization.XmlElementAttribute("POCustomField")]
				public CustomFieldDefinition[] POCustomField
				{
						get
						{
								return this.pOCustomFieldField;
						}
						set
						{
								this.pOCustomFieldField = value;
						}
				}
				
				public string MsgToVendors
				{
						get
						{
								return this.msgToVendorsField;
						}
						set
						{
								this.msgToVendorsField = value;
						}
				}

				public bool UsingInventory
				{
						get
						{
								return this.usingInventoryField;
						}
						set
						{
								this.usingInventoryField = value;
						}
				}

				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool UsingInventorySpecified
				{
						get
						{
								return this.usingInventoryFieldSpecified;
						}
						set
						{
								this.usingInventoryFieldSpecified = value;
						}
				}

				public bool UsingMultiLocationInventory
				{
						get
						{
								return this.usingMultiLocationInventoryField;
						}
						set
						{
								this.usingMultiLocationInventoryField = value;
						}
				}

				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool UsingMultiLocationInventorySpecified
				{
						get
						{
								return this.usingMultiLocationInventoryFieldSpecified;
						}
						set
						{
								this.usingMultiLocationInventoryFieldSpecified = value;
						}
				}

				public int DaysBillsAreDue
				{
						get
						{
								return this.daysBillsAreDueField;
						}
						set
						{
								this.daysBillsAreDueField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool DaysBillsAreDueSpecified
				{
						get
						{
								return this.daysBillsAreDueFieldSpecified;
						}
						set
						{
								this.daysBillsAreDueFieldSpecified = value;
						}
				}

		public ReferenceType DiscountAccountRef
		{
			get
			{
				return this.discountAccountRefField;
			}
			set
			{
				this.discountAccountRefField = value;
			}
		}
	}

		[System.Xml.Serialization.XmlIncludeAttribute(typeof(BooleanTypeCustomFieldDefinition))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(DateTypeCustomFieldDefinition))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(NumberTypeCustomFieldDefinition))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(StringTypeCustomFieldDefinition))]
		[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
		[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
		[System.SerializableAttribute()]
		[System.Diagnostics.DebuggerStepThroughAttribute()]
		[System.ComponentModel.DesignerCategoryAttribute("code")]
		public abstract class CustomFieldDefinition : IntuitEntity
		{
				
				private string entityTypeField;
				
				private string nameField;
				
				private bool hiddenField;
				
				private bool requiredField;
				
				private string appIdField;

				public CustomFieldDefinition()
				{
						this.hiddenField = false;
						this.requiredField = false;
				}
				
				public string EntityType
				{
						get
						{
								return this.entityTypeField;
						}
						set
						{
								this.entityTypeField = value;
						}
				}
				
				public string Name
				{
						get
						{
								return this.nameField;
						}
						set
						{
								this.nameField = value;
						}
				}
				
				[System.ComponentModel.DefaultValueAttribute(false)]
				public bool Hidden
				{
						get
						{
								return this.hiddenField;
						}
						set
						{
								this.hiddenField = value;
						}
				}
				
				[System.ComponentModel.DefaultValueAttribute(false)]
				public bool Required
				{
						get
						{
								return this.requiredField;
						}
						set
						{
								this.requiredField = value;
						}
				}
				
				public string AppId
				{
						get
						{
								return this.appIdField;
						}
						set
						{
								this.appIdField = value;
						}
				}
		}

		[System.Xml.Serialization.XmlIncludeAttribute(typeof(TaxReturn))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(TDSMetadata))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Budget))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Attachable))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(TemplateName))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(UOM))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Preferences))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(UserAlert))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Task))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(ShipMethod))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(InventorySite))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(TimeActivity))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(CustomerMsg))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(PriceLevelPerItem))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(PriceLevel))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(SalesRep))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(ExchangeRate))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(CompanyCurrency))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Currency))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Term))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Item))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Department))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(PaymentMethod))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(JournalCode))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Class))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Account))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(MasterAccount))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(TaxRate))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(TaxCode))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(FixedAsset))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(EmailDeliveryInfo))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Transaction))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(ChargeCredit))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(ReimburseCharge))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(JournalEntry))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Transfer))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Deposit))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(BillPayment))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Payment))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(StatementCharge))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(PurchaseByVendor))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(PurchaseOrder))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(VendorCredit))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Bill))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Purchase))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(SalesTransaction))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(RefundReceipt))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(CreditMemo))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(SalesOrder))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Estimate))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(SalesReceipt))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Invoice))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(CompanyInfo))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Company))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(QbdtEntityIdMapping))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(CustomFieldDefinition))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(BooleanTypeCustomFieldDefinition))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(DateTypeCustomFieldDefinition))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(NumberTypeCustomFieldDefinition))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(StringTypeCustomFieldDefinition))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(VendorType))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(JobType))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(CustomerType))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(User))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(NameBase))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(OtherName))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Employee))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Vendor))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(TaxAgency))]
		[System.Xml.Serialization.XmlIncludeAttribute(typeof(Customer))]
		[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
		[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
		[System.SerializableAttribute()]
		[System.Diagnostics.DebuggerStepThroughAttribute()]
		[System.ComponentModel.DesignerCategoryAttribute("code")]
		public abstract class IntuitEntity
		{
				
				private string idField;
				
				private string syncTokenField;
				
				private ModificationMetaData metaDataField;
				
				private CustomField[] customFieldField;
				
				private AttachableRef[] attachableRefField;
				
				private string domainField;
				
				private EntityStatusEnum statusField;
				
				private bool statusFieldSpecified;
				
				private bool sparseField;
				
				private bool sparseFieldSpecified;
				protected IntuitEntity()
				{
				}
				
				public string Id
				{
						get
						{
								return this.idField;
						}
						set
						{
								this.idField = value;
						}
				}
				
				public string SyncToken
				{
						get
						{
								return this.syncTokenField;
						}
						set
						{
								this.syncTokenField = value;
						}
				}
				
				public ModificationMetaData MetaData
				{
						get
						{
								return this.metaDataField;
						}
						set
						{
								this.metaDataField = value;
						}
				}
				
				[System.Xml.Serialization.XmlElementAttribute("CustomField")]
				public CustomField[] CustomField
				{
						get
						{
								return this.customFieldField;
						}
						set
						{
								this.customFieldField = value;
						}
				}
				
				[System.Xml.Serialization.XmlElementAttribute("AttachableRef")]
				public AttachableRef[] AttachableRef
				{
						get
						{
								return this.attachableRefField;
						}
						set
						{
								this.attachableRefField = value;
						}
				}
				
				[System.Xml.Serialization.XmlAttributeAttribute()]
				public string domain
				{
						get
						{
								return this.domainField;
						}
						set
						{
								this.domainField = value;
						}
				}
				
				[System.Xml.Serialization.XmlAttributeAttribute()]
				public EntityStatusEnum status
				{
						get
						{
								return this.statusField;
						}
						set
						{
								this.statusField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool statusSpecified
				{
						get
						{
								return this.statusFieldSpecified;
						}
						set
						{
								this.statusFieldSpecified = value;
						}
				}
				
				[System.Xml.Serialization.XmlAttributeAttribute()]
				public bool sparse
				{
						get
						{
								return this.sparseField;
						}
						set
						{
								this.sparseField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool sparseSpecified
				{
						get
						{
								return this.sparseFieldSpecified;
						}
						set
						{
								this.sparseFieldSpecified = value;
						}
				}
		}

		[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
		[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
		[System.SerializableAttribute()]
		[System.Diagnostics.DebuggerStepThroughAttribute()]
		[System.ComponentModel.DesignerCategoryAttribute("code")]
		public class ModificationMetaData
		{
				
				private ReferenceType createdByRefField;
				
				private System.DateTime createTimeField;
				
				private bool createTimeFieldSpecified;
				
				private ReferenceType lastModifiedByRefField;
				
				private System.DateTime lastUpdatedTimeField;
				
				private bool lastUpdatedTimeFieldSpecified;
				
				private System.DateTime lastChangedInQBField;
				
				private bool lastChangedInQBFieldSpecified;
				
				private bool synchronizedField;
				
				private bool synchronizedFieldSpecified;
		
				public ReferenceType CreatedByRef
				{
						get
						{
								return this.createdByRefField;
						}
						set
						{
								this.createdByRefField = value;
						}
				}
				
				public System.DateTime CreateTime
				{
						get
						{
								return this.createTimeField;
						}
						set
						{
								this.createTimeField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool CreateTimeSpecified
				{
						get
						{
								return this.createTimeFieldSpecified;
						}
						set
						{
								this.createTimeFieldSpecified = value;
						}
				}
				
				public ReferenceType LastModifiedByRef
				{
						get
						{
								return this.lastModifiedByRefField;
						}
						set
						{
								this.lastModifiedByRefField = value;
						}
				}
				
				public System.DateTime LastUpdatedTime
				{
						get
						{
								return this.lastUpdatedTimeField;
						}
						set
						{
								this.lastUpdatedTimeField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool LastUpdatedTimeSpecified
				{
						get
						{
								return this.lastUpdatedTimeFieldSpecified;
						}
						set
						{
								this.lastUpdatedTimeFieldSpecified = value;
						}
				}
				
				public System.DateTime LastChangedInQB
				{
						get
						{
								return this.lastChangedInQBField;
						}
						set
						{
								this.lastChangedInQBField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool LastChangedInQBSpecified
				{
						get
						{
								return this.lastChangedInQBFieldSpecified;
						}
						set
						{
								this.lastChangedInQBFieldSpecified = value;
						}
				}
				
				public bool Synchronized
				{
						get
						{
								return this.synchronizedField;
						}
						set
						{
								this.synchronizedField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool SynchronizedSpecified
				{
						get
						{
								return this.synchronizedFieldSpecified;
						}
						set
						{
								this.synchronizedFieldSpecified = value;
						}
				}
		}

		[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
		[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
		[System.SerializableAttribute()]
		[System.Diagnostics.DebuggerStepThroughAttribute()]
		[System.ComponentModel.DesignerCategoryAttribute("code")]
		public class CustomField
		{
				
				private string definitionIdField;
				
				private string nameField;
				
				private CustomFieldTypeEnum typeField;
				
				private object itemField;
		
				public string DefinitionId
				{
						get
						{
								return this.definitionIdField;
						}
						set
						{
								this.definitionIdField = value;
						}
				}
				
				public string Name
				{
						get
						{
								return this.nameField;
						}
						set
						{
								this.nameField = value;
						}
				}
				
				public CustomFieldTypeEnum Type
				{
						get
						{
								return this.typeField;
						}
						set
						{
								this.typeField = value;
						}
				}
				
				[System.Xml.Serialization.XmlElementAttribute("BooleanValue", typeof(bool))]
				[System.Xml.Serialization.XmlElementAttribute("DateValue", typeof(System.DateTime), DataType = "date")]
				[System.Xml.Serialization.XmlElementAttribute("NumberValue", typeof(decimal))]
				[System.Xml.Serialization.XmlElementAttribute("StringValue", typeof(string))]
				public object Item
				{
						get
						{
								return this.itemField;
						}
						set
						{
								this.itemField = value;
						}
				}
		}

		[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
		[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
		[System.SerializableAttribute()]
		[System.Diagnostics.DebuggerStepThroughAttribute()]
		[System.ComponentModel.DesignerCategoryAttribute("code")]
		public class AttachableRef
		{
				
				private ReferenceType entityRefField;
				
				private string lineInfoField;
				
				private bool includeOnSendField;
				
				private bool includeOnSendFieldSpecified;
				
				private CustomField[] customFieldField;
				
				private IntuitAnyType attachableRefExField;
		
				public ReferenceType EntityRef
				{
						get
						{
								return this.entityRefField;
						}
						set
						{
								this.entityRefField = value;
						}
				}
				
				public string LineInfo
				{
						get
						{
								return this.lineInfoField;
						}
						set
						{
								this.lineInfoField = value;
						}
				}
				
				public bool IncludeOnSend
				{
						get
						{
								return this.includeOnSendField;
						}
						set
						{
								this.includeOnSendField = value;
						}
				}
				
				[System.Xml.Serialization.XmlIgnoreAttribute()]
				public bool IncludeOnSendSpecified
				{
						get
						{
								return this.includeOnSendFieldSpecified;
						}
						set
						{
								this.includeOnSendFieldSpecified = value;
						}
				}
				
				[System.Xml.Serialization.XmlElementAttribute("CustomField")]
				public CustomField[] CustomField
				{
						get
						{
								return this.customFieldField;
						}
						set
						{
								this.customFieldField = value;
						}
				}
				
				public IntuitAnyType AttachableRefEx
				{
						get
						{
								return this.attachableRefExField;
						}
						set
						{
								this.attachableRefExField = value;
						}
				}
		}

		[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
		[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
		[System.SerializableAttribute()]
		[System.Diagnostics.DebuggerStepThroughAttribute()]
		[System.ComponentModel.DesignerCategoryAttribute("code")]
		public class IntuitAnyType
		{
				
				private System.Xml.XmlElement[] anyField;
		
				[System.Xml.Serialization.XmlAnyElementAttribute()]
				public System.Xml.XmlElement[] Any
				{
						get
						{
								return this.anyField;
						}
						set
						{
								this.anyField = value;
						}
				}
		}
}
