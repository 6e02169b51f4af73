//------------------------------------------------------------------------------
// The program's user settings (Properties.Settings.Default), written by hand.
//------------------------------------------------------------------------------

namespace eZImport.Properties
{
    using System.Configuration;
    using System.Drawing;

    internal sealed partial class Settings : ApplicationSettingsBase
    {
        private static Settings defaultInstance = (Settings)Synchronized(new Settings());

        public static Settings Default
        {
            get { return defaultInstance; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("False")]
        public bool gSetDebug
        {
            get { return (bool)this["gSetDebug"]; }
            set { this["gSetDebug"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("False")]
        public bool Upgraded
        {
            get { return (bool)this["Upgraded"]; }
            set { this["Upgraded"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("True")]
        public bool showGettingStarted
        {
            get { return (bool)this["showGettingStarted"]; }
            set { this["showGettingStarted"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("True")]
        public bool gCheckHasItem
        {
            get { return (bool)this["gCheckHasItem"]; }
            set { this["gCheckHasItem"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("")]
        public string DataLocation
        {
            get { return (string)this["DataLocation"]; }
            set { this["DataLocation"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("")]
        public string QboBaseUrl
        {
            get { return (string)this["QboBaseUrl"]; }
            set { this["QboBaseUrl"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("")]
        public string QboOAuthSite
        {
            get { return (string)this["QboOAuthSite"]; }
            set { this["QboOAuthSite"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("")]
        public string QboDiscoveryUri
        {
            get { return (string)this["QboDiscoveryUri"]; }
            set { this["QboDiscoveryUri"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("")]
        public string QboClientId
        {
            get { return (string)this["QboClientId"]; }
            set { this["QboClientId"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("")]
        public string QboClientSecret
        {
            get { return (string)this["QboClientSecret"]; }
            set { this["QboClientSecret"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("1000, 650")]
        public Size ba_Size
        {
            get { return (Size)this["ba_Size"]; }
            set { this["ba_Size"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("1000, 650")]
        public Size bill_Size
        {
            get { return (Size)this["bill_Size"]; }
            set { this["bill_Size"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("1000, 650")]
        public Size cc_Size
        {
            get { return (Size)this["cc_Size"]; }
            set { this["cc_Size"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("1000, 650")]
        public Size cu_Size
        {
            get { return (Size)this["cu_Size"]; }
            set { this["cu_Size"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("1000, 650")]
        public Size em_Size
        {
            get { return (Size)this["em_Size"]; }
            set { this["em_Size"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("1000, 650")]
        public Size in_Size
        {
            get { return (Size)this["in_Size"]; }
            set { this["in_Size"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("1000, 650")]
        public Size inv_Size
        {
            get { return (Size)this["inv_Size"]; }
            set { this["inv_Size"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("1000, 650")]
        public Size is_Size
        {
            get { return (Size)this["is_Size"]; }
            set { this["is_Size"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("1000, 650")]
        public Size je_Size
        {
            get { return (Size)this["je_Size"]; }
            set { this["je_Size"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("1000, 650")]
        public Size on_Size
        {
            get { return (Size)this["on_Size"]; }
            set { this["on_Size"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("1000, 650")]
        public Size po_Size
        {
            get { return (Size)this["po_Size"]; }
            set { this["po_Size"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("1000, 650")]
        public Size so_Size
        {
            get { return (Size)this["so_Size"]; }
            set { this["so_Size"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("1000, 650")]
        public Size sr_Size
        {
            get { return (Size)this["sr_Size"]; }
            set { this["sr_Size"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("1000, 650")]
        public Size ve_Size
        {
            get { return (Size)this["ve_Size"]; }
            set { this["ve_Size"] = value; }
        }
    }
}
