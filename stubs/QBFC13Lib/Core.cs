// Stand-in for the desktop accounting program's COM SDK (QBFC13Lib): the base, value, reference and
// list interfaces that every request and answer object is made of. Plain interfaces, no COM.
using System;

namespace QBFC13Lib
{
    public interface IQBBase { string ToXMLString(); }

    public interface IQBStringType : IQBBase { string GetValue(); void SetValue(string val); bool IsSet(); int GetMaxLength(); string GetAsString(); void SetAsString(string val); bool IsEmpty(); void SetEmpty(); void Unset(); }
    public interface IQBIDType : IQBBase { string GetValue(); void SetValue(string val); bool IsSet(); string GetAsString(); void SetAsString(string val); bool IsEmpty(); void SetEmpty(); void Unset(); }
    public interface IQBGUIDType : IQBBase { string GetValue(); void SetValue(string val); bool IsSet(); string GetAsString(); void SetAsString(string val); bool IsEmpty(); void SetEmpty(); void Unset(); }
    public interface IQBAmountType : IQBBase { double GetValue(); void SetValue(double val); bool IsSet(); string GetAsString(); void SetAsString(string val); bool IsEmpty(); void SetEmpty(); void Unset(); }
    public interface IQBPriceType : IQBBase { double GetValue(); void SetValue(double val); bool IsSet(); string GetAsString(); void SetAsString(string val); bool IsEmpty(); void SetEmpty(); void Unset(); }
    public interface IQBQuanType : IQBBase { double GetValue(); void SetValue(double val); bool IsSet(); string GetAsString(); void SetAsString(string val); bool IsEmpty(); void SetEmpty(); void Unset(); }
    public interface IQBPercentType : IQBBase { double GetValue(); void SetValue(double val); bool IsSet(); string GetAsString(); void SetAsString(string val); bool IsEmpty(); void SetEmpty(); void Unset(); }
    public interface IQBIntType : IQBBase { int GetValue(); void SetValue(int val); bool IsSet(); string GetAsString(); void SetAsString(string val); bool IsEmpty(); void SetEmpty(); void Unset(); }
    public interface IQBBoolType : IQBBase { bool GetValue(); void SetValue(bool val); bool IsSet(); string GetAsString(); void SetAsString(string val); bool IsEmpty(); void SetEmpty(); void Unset(); }
    public interface IQBDateType : IQBBase { DateTime GetValue(); void SetValue(DateTime val); bool IsSet(); string GetAsString(); void SetAsString(string val); bool IsEmpty(); void SetEmpty(); void Unset(); }
    public interface IQBDateTimeType : IQBBase { DateTime GetValue(); void SetValue(DateTime val); bool IsSet(); string GetAsString(); void SetAsString(string val); bool IsEmpty(); void SetEmpty(); void Unset(); }
    /// <summary>A duration: hours, minutes, seconds and sign.</summary>
    public interface IQBTimeIntervalType : IQBBase
    {
        void GetValue(ref short hour, ref short minute, ref short second, ref bool isNegative);
        void SetValue(short hour, short minute, short second, bool isNegative);
        bool IsSet();
    }

    /// <summary>A reference to a list object by ListID or FullName.</summary>
    public interface IQBBaseRef : IQBBase { IQBIDType ListID { get; } IQBStringType FullName { get; } }

    public interface IBSTRList : IQBBase { int Count { get; } string GetAt(int index); void Add(string val); }

    public interface IMsgSetRequestAttributes : IQBBase { ENRqOnError OnError { get; set; } }
    public interface IResponseList : IQBBase { int Count { get; } IResponse GetAt(int index); }
    public interface IMsgSetResponse : IQBBase { IResponseList ResponseList { get; } }
    /// <summary>
    /// The SDK's IResponse also carries RequestID, iteratorID and iteratorRemainingCount; this stub
    /// declares only the status, detail and type members, so code written against it cannot reach
    /// those.
    /// </summary>
    public interface IResponse : IQBBase
    {
        int StatusCode { get; }
        string StatusMessage { get; }
        string StatusSeverity { get; }
        object Detail { get; }
        IQBENResponseTypeType Type { get; }
    }
    public interface IQBENResponseTypeType : IQBBase { ENResponseType GetValue(); }

    /// <summary>
    /// Only the setters are declared here, while the SDK's auth preferences also have matching
    /// getters and WasAuthPreferencesObeyed.
    /// </summary>
    public interface IQBAuthPreferences
    {
        void PutIsReadOnly(bool val);
        void PutUnattendedModePref(ENUnattendedModePrefType val);
        void PutPersonalDataPref(ENPersonalDataPrefType val);
        void PutAuthFlags(int val);
    }
}
