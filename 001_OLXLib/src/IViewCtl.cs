/*
 * Declares the dispatch members a caller invokes on the control, each bound to a fixed DispId.
 * Calls go through IDispatch::Invoke by that number, so the order of declaration carries no
 * meaning and the numbers need not be contiguous. Most members take no arguments. Strings cross as
 * BSTRs, the two Address methods pass their argument as an IDispatch pointer, and enum arguments
 * cross as their underlying int. ViewCtl joins this interface with the event interface, so `new
 * ViewCtl()` reaches these members, and ViewCtlTests requires ViewCtlClass to match every one by
 * name and DispId.
 */
namespace OLXLib
{

/// <summary>
/// The control's dispatch interface: every call goes through IDispatch::Invoke by the DispId
/// given here, so each method must carry the same DispId as in ViewCtlClass. No source here gives
/// the control's own IID, so the interface is declared with the IID of IDispatch itself, which
/// every dispatch object answers to in QueryInterface.
/// </summary>
[System.Runtime.InteropServices.ComImportAttribute()]
[System.Runtime.InteropServices.GuidAttribute("00020400-0000-0000-C000-000000000046")]
[System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
[System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
public interface IViewCtl
{
/// <summary>
/// DispIds 8 to 52 run one after another down to AddressMeeting, and from there the list jumps to
/// 54, 55, 60 and 66. Each number must be kept as it stands, since Invoke finds a member only by
/// its number.
/// </summary>
[System.Runtime.InteropServices.DispIdAttribute(8)]
void Open();

[System.Runtime.InteropServices.DispIdAttribute(9)]
void Reply();

[System.Runtime.InteropServices.DispIdAttribute(10)]
void ReplyAll();

[System.Runtime.InteropServices.DispIdAttribute(11)]
void Forward();

[System.Runtime.InteropServices.DispIdAttribute(12)]
void ReplyInFolder();

[System.Runtime.InteropServices.DispIdAttribute(13)]
void NewDefaultItem();

[System.Runtime.InteropServices.DispIdAttribute(14)]
void NewOfficeDocument();

[System.Runtime.InteropServices.DispIdAttribute(15)]
void SaveAs();

[System.Runtime.InteropServices.DispIdAttribute(16)]
void PrintItem();

[System.Runtime.InteropServices.DispIdAttribute(17)]
void FlagItem();

[System.Runtime.InteropServices.DispIdAttribute(18)]
void ForceUpdate();

[System.Runtime.InteropServices.DispIdAttribute(19)]
void Categories();

[System.Runtime.InteropServices.DispIdAttribute(20)]
void MarkAllAsRead();

[System.Runtime.InteropServices.DispIdAttribute(21)]
void GoToToday();

[System.Runtime.InteropServices.DispIdAttribute(22)]
void Delete();

[System.Runtime.InteropServices.DispIdAttribute(23)]
void AdvancedFind();

[System.Runtime.InteropServices.DispIdAttribute(24)]
void AddressBook();

[System.Runtime.InteropServices.DispIdAttribute(25)]
void MoveItem();

[System.Runtime.InteropServices.DispIdAttribute(26)]
void NewForm();

[System.Runtime.InteropServices.DispIdAttribute(27)]
void NewMessage();

[System.Runtime.InteropServices.DispIdAttribute(28)]
void NewPost();

[System.Runtime.InteropServices.DispIdAttribute(29)]
void NewAppointment();

[System.Runtime.InteropServices.DispIdAttribute(30)]
void NewMeetingRequest();

[System.Runtime.InteropServices.DispIdAttribute(31)]
void NewTask();

[System.Runtime.InteropServices.DispIdAttribute(32)]
void NewTaskRequest();

[System.Runtime.InteropServices.DispIdAttribute(33)]
void NewContact();

[System.Runtime.InteropServices.DispIdAttribute(34)]
void NewJournalEntry();

[System.Runtime.InteropServices.DispIdAttribute(35)]
void CustomizeView();

[System.Runtime.InteropServices.DispIdAttribute(36)]
void Sort();

[System.Runtime.InteropServices.DispIdAttribute(37)]
void GroupBy();

[System.Runtime.InteropServices.DispIdAttribute(38)]
void ShowFields();

[System.Runtime.InteropServices.DispIdAttribute(39)]
void CollapseAllGroups();

[System.Runtime.InteropServices.DispIdAttribute(40)]
void ExpandAllGroups();

[System.Runtime.InteropServices.DispIdAttribute(41)]
void CollapseGroup();

[System.Runtime.InteropServices.DispIdAttribute(42)]
void ExpandGroup();

[System.Runtime.InteropServices.DispIdAttribute(43)]
void AddToPFFavorites();

[System.Runtime.InteropServices.DispIdAttribute(44)]
void SynchFolder();

[System.Runtime.InteropServices.DispIdAttribute(45)]
void SendAndReceive();

[System.Runtime.InteropServices.DispIdAttribute(46)]
void MarkAsRead();

[System.Runtime.InteropServices.DispIdAttribute(47)]
void MarkAsUnread();

/// <summary>
/// The recipient is marshalled as a BSTR and FolderType as the int value of OlxDefaultFolders, so
/// the example's olFolderContacts reaches the control as 10.
/// </summary>
[System.Runtime.InteropServices.DispIdAttribute(48)]
void OpenSharedDefaultFolder([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrRecipient, [System.Runtime.InteropServices.InAttribute()] OLXLib.OlxDefaultFolders FolderType);

[System.Runtime.InteropServices.DispIdAttribute(49)]
void NewNote();

[System.Runtime.InteropServices.DispIdAttribute(50)]
void NewDistributionList();

/// <summary>
/// MarshalAs IDispatch makes the runtime hand over the argument's IDispatch interface, so the
/// object passed must expose IDispatch.
/// </summary>
[System.Runtime.InteropServices.DispIdAttribute(51)]
void AddressMessage([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pdispContainer);

[System.Runtime.InteropServices.DispIdAttribute(52)]
void AddressMeeting([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pdispContainer);

[System.Runtime.InteropServices.DispIdAttribute(54)]
void SaveView([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ViewName);

[System.Runtime.InteropServices.DispIdAttribute(55)]
void SetDesignMode();

/// <summary>
/// The date goes over as a string rather than a DateTime, and which formats are accepted is decided
/// on the control's side.
/// </summary>
[System.Runtime.InteropServices.DispIdAttribute(60)]
void GoToDate([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string newDate);

/// <summary>
/// FR_REFRESHOPTIONS declares no members, so a caller supplies a value by casting an int:
/// (FR_REFRESHOPTIONS)1 crosses as 1. ComAliasName only records the type library's name for the
/// type.
/// </summary>
[System.Runtime.InteropServices.DispIdAttribute(66)]
void RefreshFieldRegistry([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("OLXLib.FR_REFRESHOPTIONS")] OLXLib.FR_REFRESHOPTIONS fro);

/// <summary>
/// These four Explorer members use DispIds in the 61441 range and are declared out of numeric order
/// (61441, 61447, 61444, 61445), which dispatch binding ignores.
/// </summary>
[System.Runtime.InteropServices.DispIdAttribute(61441)]
void ExplorerActivate();

[System.Runtime.InteropServices.DispIdAttribute(61447)]
void ExplorerSelectionChange();

[System.Runtime.InteropServices.DispIdAttribute(61444)]
void ExplorerViewSwitch();

/// <summary>
/// Cancel is passed by reference as a VARIANT_BOOL, so the value the control writes into it comes
/// back into the caller's variable after Invoke returns.
/// </summary>
[System.Runtime.InteropServices.DispIdAttribute(61445)]
void ExplorerBeforeViewSwitch([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string bStrNewView, ref bool pVarCancel);
}
}
