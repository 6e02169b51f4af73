using System;
using System.Linq;
using System.Xml.Serialization;
using System.IO;

namespace Configuration
{
    /// <summary>
    /// Class for product specific configuration
    /// </summary>
    public class ProductConfig
    {
        /// <summary>
        /// Partner configuration instance
        /// </summary>
        public static BasePartnerConfig PartnerConfig;

        /// <summary>
        /// Ap peculiarity. Loading an XML file deserializes as a new object instance. This instance is where all the configuration will live.
        /// </summary>
        public static BaseAppConfiguration ApplicationConfig;

        /// <summary>
        /// Static method to initalize product specific settings
        /// </summary>
        /// <param name="productName">Name of your product. This is used to know which folder to look in.</param>
        public static void Initialize(string productName)
        {
            // Partner settings are read first. If that read throws, ApplicationConfig keeps its
            // previous value and the two statics can belong to different loads.
            ProductConfig.PartnerConfig = BasePartnerConfig.Read();
            ProductConfig.ApplicationConfig = BaseAppConfiguration.Read(productName);
        }
        
        /// <summary>
        /// Static method to initalize product specific settings as these settings are updated in the product installer folder
        /// </summary>
        /// <param name="productName">Name of your product</param>
        public static void InitializeInProductFolder(string productName)
        {
            // The only difference from Initialize is that partner settings come from the product's
            // own subfolder instead of the shared partner file.
            ProductConfig.PartnerConfig = BasePartnerConfig.Read(productName);
            ProductConfig.ApplicationConfig = BaseAppConfiguration.Read(productName);
        }

        /// <summary>
        /// Default constructor of this class
        /// </summary>
        public ProductConfig()
        {

        }
    }

    /// <summary>
    /// Class for application specific configuration
    /// </summary>
    public class BaseAppConfiguration
    {
        /// <summary>
        /// XmlSerializer maps each public read/write property to an element of the same name.
        /// Renaming a property makes that value silently default when older files are read.
        /// </summary>
        public int FSPID { get; set; }

        /// <summary>
        /// Name of the product that corresponds to the installed program name in Add/Remove. 
        /// </summary>
        public string ProductName { get; set; }
        /// <summary>
        /// Name of the service name when registering with the managment console
        /// </summary>
        public string ServiceName { get; set; }
        
        /// <summary>
        /// Type od the product Config/Client/Both/Service
        /// </summary>
        public string ProductType { get; set; }

        public string DataSource { get; set; }
        
        /// <summary>
        /// Menu item label in the application. Defaults to the product name.
        /// </summary>
        public string MenuName { get; set; }

        public string ContactEmail { get; set; }
        
        public string ContactPhoneNbr { get; set; }

        /// <summary>
        /// Label in the WhoDidIt data viewer corresponding to who to reach out to with questions about your product.
        /// </summary>
        public string ContactText { get; set; }

        /// <summary>
        /// Code that corresponds to the build file (Products/Code.cs)
        /// </summary>
        public string ProductCode { get; set; }
        
        /// <summary>
        /// Country where product is deployed.
        /// </summary> 
        public string CountryCode { get; set; }

        /// <summary>
        /// Web address of our or our partners' product landing page.
        /// </summary>
        public string PurchaseURL { get; set; }
        /// <summary>
        /// If this feature is enabled, a button exists on the "Purchase More" link in the Additional Products form which links the customer to our products landing page (PurchaseURL)
        /// </summary>
        public bool PurchaseButton { get; set; }

        /// <summary>
        /// Determines how the application is registered. Trial, Buy, Handshake, RenewOnly, SendInstaller. Only SendInstaller is currently in use.
        /// </summary>
        public string RegistrationType { get; set; }
        
        /// <summary>
        /// An alternative way to name the product in Paperless. If for example your manufacturer tax folder is "Payroll" but your product is Payroll Calculator, you need to enter "Payroll Calculator" here.
        /// </summary>
        public string FileMappings { get; set; }

        /// <summary>
        /// A selection of software names found in the SoftwareTitle.cs enumeration in the polling scema (file name: FileFolderManager.cs) 
        /// </summary>
        public string AccountSoftware { get; set; }
        /// <summary>
        /// Populates the product instances as they're read from the XML file.
        /// </summary>
        /// <param name="productname"></param>
        public static BaseAppConfiguration Read(string productname)
        {
            // Spaces are stripped only from the file name, not the folder, so "Payroll Calculator"
            // resolves to the folder "Payroll Calculator" and the file
            // "PayrollCalculatorConfig.xml". A null productname throws at Replace.
            string xmlfilename = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\\Selbemex Systems Inc\\" + productname + "\\" + productname.Replace(" ", "") + "Config.xml";
        
            XmlSerializer ser = new XmlSerializer(typeof(BaseAppConfiguration));
        
            // FileMode.Open throws if the file is missing. No default configuration is created, so
            // the caller must handle that exception.
            FileStream fs = new FileStream(xmlfilename, FileMode.Open);
        
            BaseAppConfiguration item = (BaseAppConfiguration)ser.Deserialize(fs);
        
            fs.Close();
        
            return item;
        }
        /// <summary>
        /// Writes all current settings to disk.
        /// </summary>
        public void Write()
        {
            // Write saves to the same shared folder and file name that Read loads from, so a later
            // Read picks up what was written here. ProductName must be set, or Replace throws.
            string configFileName = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\\Selbemex Systems Inc\\" + ProductName + "\\" + ProductName.Replace(" ", "") + "Config.xml";
        
            XmlSerializer ser = new XmlSerializer(typeof(BaseAppConfiguration));
        
            // StreamWriter replaces any existing file rather than appending, so the XML on disk
            // always holds exactly one serialized object.
            StreamWriter sw = new StreamWriter(configFileName);
        
            try
            {
                ser.Serialize(sw, this);
                sw.Close();
            }
            catch (Exception ex)
            {
                sw.Close();
                throw ex;
            }
        }
    }
    /// <summary>
    /// Class for partner specific configurations
    /// </summary>
    public class BasePartnerConfig
    {
        private const string ParterConfigFileName = "PartnerConfig.xml";
        /// <summary>
        /// Property names double as XML element names, so renaming any of them leaves existing
        /// PartnerConfig.xml values unread. The class needs its implicit public parameterless
        /// constructor for XmlSerializer.
        /// </summary>
        public int PartnerID { get; set; }
        public string PartnerName { get; set; }
        /// <summary>
        /// The int colour fields and their Hex string counterparts are stored independently.
        /// Nothing here keeps them in agreement when one of them is changed.
        /// </summary>
        public int FormLblBGColor { get; set; }
        public int FormLblFontColor { get; set; }
        public string FormLblBGColorHex { get; set; }
        public string FormLblFontColorHex { get; set; }
        public int SectionLblBGColor { get; set; }
        public int SectionLblFontColor { get; set; }
        public string PartnerURL { get; set; }
        public string Partner_CS_URL { get; set; }
        public string MenuName { get; set; }
        public string PartnerPrivacyURL { get; set; }
        public string PartnerURLLabel { get; set; }
        public bool IsUserDataStore { get; set; }
        public string PartnerPurchaseURL { get; set; }
        /// <summary>
        /// Serializes and Writes BasePartnerConfig object
        /// </summary>
        public void Write()
        {
            string configFileName = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + @"\Zachary Systems Inc\" + ParterConfigFileName;
            XmlSerializer ser = new XmlSerializer(typeof(BasePartnerConfig));
            // This always overwrites the shared partner file that Read() loads, never the
            // product-specific file that Read(productname) loads.
            StreamWriter sw = new StreamWriter(configFileName);

            try
            {
                ser.Serialize(sw, this);
                sw.Close();
            }
            catch (Exception ex)
            {
                sw.Close();
                throw ex;
            }
        }

        /// <summary>
        /// reads partnerconfig.xml from the common application data folder
        /// </summary>
        /// <returns></returns>
        public static BasePartnerConfig Read()
        {
            string xmlfilename = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + @"\Zachary Systems Inc\" + ParterConfigFileName;
            XmlSerializer ser = new XmlSerializer(typeof(BasePartnerConfig));
            // A missing PartnerConfig.xml throws here. Initialize therefore fails before the
            // application configuration is read.
            FileStream fs = new FileStream(xmlfilename, FileMode.Open);
            BasePartnerConfig item = (BasePartnerConfig)ser.Deserialize(fs);
            fs.Close();
            return item;
        }
        /// <summary>
        /// reads product specific partner config file
        /// </summary>
        /// <param name="productname"></param>
        /// <returns></returns>
        public static BasePartnerConfig Read(string productname)
        {
            // Unlike the application config path, the product name is used here as given, with
            // spaces kept.
            string xmlfilename = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + @"\Zachary Systems Inc\" + productname + @"\" + ParterConfigFileName;
            XmlSerializer ser = new XmlSerializer(typeof(BasePartnerConfig));
            FileStream fs = new FileStream(xmlfilename, FileMode.Open);
            BasePartnerConfig item = (BasePartnerConfig)ser.Deserialize(fs);
            fs.Close();
            return item;
        }
    }
}
