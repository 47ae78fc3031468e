/*
 * Declares COM interop types for a view control: a creatable class whose members are all extern,
 * so every call goes to the COM object; a dispatch-only event interface; and four delegates that
 * match that interface's methods. Managed code creates the class with new, which activates the COM
 * class named by its GUID, and then calls its commands. None of these types hold managed state, so
 * every result and side effect lives in the control. Events run the other way: subscribing to an
 * event on the class reaches the control's connection point for ViewCtlEvents, and the control
 * then calls those members by dispatch id.
 */
namespace OLXLib
{

/// <summary>
/// ComImport together with FCanCreate means new ViewCtlClass() asks COM to create the class
/// registered under this GUID. If nothing is registered there, construction throws a COMException
/// instead of returning an object.
/// </summary>
[System.Runtime.InteropServices.ComImportAttribute()]
[System.Runtime.InteropServices.GuidAttribute("0006F063-0000-0000-C000-000000000046")]
[System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
[System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
[System.Runtime.InteropServices.ComSourceInterfacesAttribute("OLXLib.ViewCtlEvents\0\0")]
public class ViewCtlClass : OLXLib.IViewCtl, OLXLib.ViewCtl, OLXLib.ViewCtlEvents_Event
{

/// <summary>
/// extern with InternalCall means there is no managed body: the runtime forwards the call to the
/// COM object. These methods lack PreserveSig, so a failing HRESULT from the control surfaces as an
/// exception rather than a return value. Dispatch ids run from 8 up to 52 in declaration order, and
/// late-bound callers use them to reach each member.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(8)]
public virtual extern void Open();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(9)]
public virtual extern void Reply();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(10)]
public virtual extern void ReplyAll();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(11)]
public virtual extern void Forward();

/// <summary>
/// Like most commands here it takes no arguments and returns nothing, so what it acts on is decided
/// inside the control, not passed by the caller.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(12)]
public virtual extern void ReplyInFolder();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(13)]
public virtual extern void NewDefaultItem();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(14)]
public virtual extern void NewOfficeDocument();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(15)]
public virtual extern void SaveAs();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(16)]
public virtual extern void PrintItem();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(17)]
public virtual extern void FlagItem();

/// <summary>
/// Nothing is returned, so a caller can't tell from the call itself whether anything changed; only
/// an exception signals failure.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(18)]
public virtual extern void ForceUpdate();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(19)]
public virtual extern void Categories();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(20)]
public virtual extern void MarkAllAsRead();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(21)]
public virtual extern void GoToToday();

/// <summary>
/// With no argument, the items affected are whatever the control itself has current at the time of
/// the call.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(22)]
public virtual extern void Delete();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(23)]
public virtual extern void AdvancedFind();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(24)]
public virtual extern void AddressBook();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(25)]
public virtual extern void MoveItem();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(26)]
public virtual extern void NewForm();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(27)]
public virtual extern void NewMessage();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(28)]
public virtual extern void NewPost();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(29)]
public virtual extern void NewAppointment();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(30)]
public virtual extern void NewMeetingRequest();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(31)]
public virtual extern void NewTask();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(32)]
public virtual extern void NewTaskRequest();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(33)]
public virtual extern void NewContact();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(34)]
public virtual extern void NewJournalEntry();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(35)]
public virtual extern void CustomizeView();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(36)]
public virtual extern void Sort();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(37)]
public virtual extern void GroupBy();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(38)]
public virtual extern void ShowFields();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(39)]
public virtual extern void CollapseAllGroups();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(40)]
public virtual extern void ExpandAllGroups();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(41)]
public virtual extern void CollapseGroup();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(42)]
public virtual extern void ExpandGroup();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(43)]
public virtual extern void AddToPFFavorites();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(44)]
public virtual extern void SynchFolder();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(45)]
public virtual extern void SendAndReceive();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(46)]
public virtual extern void MarkAsRead();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(47)]
public virtual extern void MarkAsUnread();

/// <summary>
/// Both arguments are inputs only. The recipient travels as a BSTR, so a null string arrives as a
/// null BSTR. FolderType is passed as the enum's underlying integer, so a value outside
/// OlxDefaultFolders' named members is handed on without any managed check.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(48)]
public virtual extern void OpenSharedDefaultFolder([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrRecipient, [System.Runtime.InteropServices.InAttribute()] OLXLib.OlxDefaultFolders FolderType);

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(49)]
public virtual extern void NewNote();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(50)]
public virtual extern void NewDistributionList();

/// <summary>
/// FHidden only hides the member from type-library browsers; managed code can still call it.
/// pdispContainer is marshalled as an IDispatch pointer, so the argument must be obtainable as
/// IDispatch for the call to reach the control.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(51)]
[System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
public virtual extern void AddressMessage([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pdispContainer);

/// <summary>
/// Marshalled exactly like AddressMessage; the two differ only in name and in dispatch id, 51
/// versus 52.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(52)]
[System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
public virtual extern void AddressMeeting([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pdispContainer);

/// <summary>
/// The view name goes as a BSTR and nothing comes back, so the call reports failure only through an
/// exception.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(54)]
[System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
public virtual extern void SaveView([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ViewName);

/// <summary>
/// Hidden like the members around it, but it is still an ordinary callable method with no
/// arguments.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(55)]
[System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
public virtual extern void SetDesignMode();

/// <summary>
/// The date is passed as a string, not a DateTime, so the control interprets its text. The managed
/// side neither parses nor validates it.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(60)]
public virtual extern void GoToDate([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string newDate);

/// <summary>
/// ComAliasName records the type library's name for the parameter's type. The value itself is
/// marshalled as the FR_REFRESHOPTIONS enum's integer.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(66)]
[System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
public virtual extern void RefreshFieldRegistry([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("OLXLib.FR_REFRESHOPTIONS")] OLXLib.FR_REFRESHOPTIONS fro);

/// <summary>
/// The four Explorer members are all hidden and use a far higher dispatch-id range than the
/// commands. A late-bound caller reaches them only by these exact ids, so renumbering one would cut
/// it off.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
[System.Runtime.InteropServices.DispIdAttribute(61441)]
public virtual extern void ExplorerActivate();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(61447)]
[System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
public virtual extern void ExplorerSelectionChange();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(61444)]
[System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
public virtual extern void ExplorerViewSwitch();

/// <summary>
/// Unlike every other parameter in this class, pVarCancel is a ref with no InAttribute, so it is
/// marshalled both in and out. The control can read the caller's flag and write a new value back
/// into it.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.DispIdAttribute(61445)]
[System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
public virtual extern void ExplorerBeforeViewSwitch([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string bStrNewView, ref bool pVarCancel);

/// <summary>
/// Extern like the methods: adding or removing a handler goes to the provider that
/// ViewCtlEvents_Event's ComEventInterface names, which advises the control's connection point.
/// </summary>
public virtual extern event OLXLib.ViewCtlEvents_BeforeViewSwitchEventHandler BeforeViewSwitch;

/// <summary>
/// Each handler type here matches the signature of the ViewCtlEvents method with the same name,
/// which is what lets a call from the control be delivered to the subscribed delegate.
/// </summary>
public virtual extern event OLXLib.ViewCtlEvents_ViewSwitchEventHandler ViewSwitch;

public virtual extern event OLXLib.ViewCtlEvents_ActivateEventHandler Activate;

/// <summary>
/// Has no arguments, like ViewSwitch and Activate, so a handler learns only that the event fired.
/// </summary>
public virtual extern event OLXLib.ViewCtlEvents_SelectionChangeEventHandler SelectionChange;
}

/// <summary>
/// This is a dispatch-only outgoing interface. The control calls it through IDispatch::Invoke with
/// the ids below, so the ids, not the order of the methods, decide which member a call reaches.
/// </summary>
[System.Runtime.InteropServices.ComImportAttribute()]
[System.Runtime.InteropServices.GuidAttribute("BA4CF450-EE13-11D3-8C45-00C04F4C517C")]
[System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
[System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
public interface ViewCtlEvents
{

/// <summary>
/// It is the only member of this interface with parameters: the new view's name as a BSTR and a
/// by-reference Cancel flag. PreserveSig keeps the declared void signature, with no HRESULT
/// translation.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.PreserveSigAttribute()]
[System.Runtime.InteropServices.DispIdAttribute(4)]
void BeforeViewSwitch([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string newView, [System.Runtime.InteropServices.InAttribute()] ref bool Cancel);

/// <summary>
/// Carries no data; its id 5 sits between BeforeViewSwitch's 4 and Activate's 6.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.PreserveSigAttribute()]
[System.Runtime.InteropServices.DispIdAttribute(5)]
void ViewSwitch();

[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.PreserveSigAttribute()]
[System.Runtime.InteropServices.DispIdAttribute(6)]
void Activate();

/// <summary>
/// Ids 4 to 7 belong to this interface alone, so they don't clash with the class's command ids,
/// which live on a different interface.
/// </summary>
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[System.Runtime.InteropServices.PreserveSigAttribute()]
[System.Runtime.InteropServices.DispIdAttribute(7)]
void SelectionChange();
}

/// <summary>
/// ComVisible(false) keeps these delegates out of what COM sees; they serve only the managed event
/// members. This one mirrors BeforeViewSwitch, including the ref on Cancel, so a handler that
/// assigns Cancel writes into the variable the event's caller passed by reference.
/// </summary>
[System.Runtime.InteropServices.ComVisibleAttribute(false)]
public delegate void ViewCtlEvents_BeforeViewSwitchEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string newView, [System.Runtime.InteropServices.InAttribute()] ref bool Cancel);

/// <summary>
/// Its parameterless signature matches ViewCtlEvents.ViewSwitch, so a handler receives nothing but
/// the call.
/// </summary>
[System.Runtime.InteropServices.ComVisibleAttribute(false)]
public delegate void ViewCtlEvents_ViewSwitchEventHandler();

/// <summary>
/// Matches ViewCtlEvents.Activate, which has no parameters and returns nothing.
/// </summary>
[System.Runtime.InteropServices.ComVisibleAttribute(false)]
public delegate void ViewCtlEvents_ActivateEventHandler();

/// <summary>
/// Matches ViewCtlEvents.SelectionChange. To see what changed, a handler has to ask the control,
/// because no arguments arrive with the event.
/// </summary>
[System.Runtime.InteropServices.ComVisibleAttribute(false)]
public delegate void ViewCtlEvents_SelectionChangeEventHandler();
}
