// Stand-in for the desktop accounting program's COM SDK (QBFC13Lib): the requests and answers that
// QBClass.QBProvider's row API (QBProvider.Rows.vb) adds: the site list, the employee and other-name
// adds, and the name fields its list mods send. Plain declarations; QBObject answers them all.
namespace QBFC13Lib
{
    public partial interface IMsgSetRequest
    {
        IEmployeeAdd AppendEmployeeAddRq();
        IOtherNameAdd AppendOtherNameAddRq();
        IInventorySiteQuery AppendInventorySiteQueryRq();
    }
    public partial interface ICustomerMod
    {
        IQBStringType Name { get; }
        IQBStringType CompanyName { get; }
        IQBStringType AccountNumber { get; }
        IQBStringType Phone { get; }
    }
    public partial interface IVendorMod
    {
        IQBStringType Name { get; }
        IQBStringType AccountNumber { get; }
        IQBStringType Phone { get; }
    }
    public partial interface IEmployeeMod
    {
        IQBStringType MiddleName { get; }
        IQBStringType Phone { get; }
    }
    public partial interface IOtherNameMod
    {
        IQBStringType Name { get; }
        IQBStringType CompanyName { get; }
        IQBStringType AccountNumber { get; }
        IQBStringType Phone { get; }
    }
    /// <summary>An employee has no Name of its own: the company makes it from the first, middle and last names.</summary>
    public interface IEmployeeAdd : IQBBase
    {
        IQBStringType FirstName { get; }
        IQBStringType MiddleName { get; }
        IQBStringType LastName { get; }
        IQBStringType PrintAs { get; }
        IQBStringType Email { get; }
        IQBStringType Phone { get; }
        IQBStringType Mobile { get; }
        IAddress EmployeeAddress { get; }
    }
    public interface IOtherNameAdd : IQBBase
    {
        IQBStringType Name { get; }
        IQBStringType CompanyName { get; }
        IQBStringType FirstName { get; }
        IQBStringType LastName { get; }
        IQBStringType Contact { get; }
        IQBStringType Email { get; }
        IQBStringType Phone { get; }
        IQBStringType AltPhone { get; }
        IQBStringType AccountNumber { get; }
        IAddress OtherNameAddress { get; }
    }
    public interface IInventorySiteQuery : IQBBase { }
    public interface IInventorySiteRet : IQBBase
    {
        IQBIDType ListID { get; }
        IQBStringType EditSequence { get; }
        IQBStringType Name { get; }
        IQBStringType SiteDesc { get; }
        IQBBoolType IsActive { get; }
    }
    public interface IInventorySiteRetList : IQBBase { IInventorySiteRet GetAt(int index); int Count { get; } }
}
