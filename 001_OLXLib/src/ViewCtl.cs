namespace OLXLib
{

/// <summary>
/// Coclass interface: CoClass names the class that `new ViewCtl()` creates, so callers write the
/// interface and get the registered control. It shares the GUID of IViewCtl, its default
/// interface.
/// </summary>
[System.Runtime.InteropServices.ComImportAttribute()]
[System.Runtime.InteropServices.GuidAttribute("00020400-0000-0000-C000-000000000046")]
[System.Runtime.InteropServices.CoClassAttribute(typeof(OLXLib.ViewCtlClass))]
public interface ViewCtl : OLXLib.IViewCtl, OLXLib.ViewCtlEvents_Event
{
}

/// <summary>
/// Managed events of the control. ComEventInterface names the source interface and the provider
/// the runtime creates, with the control object, the first time a handler is added; the provider
/// then advises one sink per handler on the control's ViewCtlEvents connection point.
/// </summary>
[System.Runtime.InteropServices.ComEventInterfaceAttribute(typeof(OLXLib.ViewCtlEvents), typeof(OLXLib.ViewCtlEvents_EventProvider))]
[System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
[System.Runtime.InteropServices.ComVisibleAttribute(false)]
public interface ViewCtlEvents_Event
{
event OLXLib.ViewCtlEvents_BeforeViewSwitchEventHandler BeforeViewSwitch;

event OLXLib.ViewCtlEvents_ViewSwitchEventHandler ViewSwitch;

event OLXLib.ViewCtlEvents_ActivateEventHandler Activate;

event OLXLib.ViewCtlEvents_SelectionChangeEventHandler SelectionChange;
}

/// <summary>
/// Folder types OpenSharedDefaultFolder takes; the values cross to the control as they are, so
/// they must match the type library's numbering.
/// </summary>
public enum OlxDefaultFolders
{
olFolderDeletedItems = 3,
olFolderOutbox = 4,
olFolderSentMail = 5,
olFolderInbox = 6,
olFolderCalendar = 9,
olFolderContacts = 10,
olFolderJournal = 11,
olFolderNotes = 12,
olFolderTasks = 13,
olFolderDrafts = 16,
}

/// <summary>
/// Options RefreshFieldRegistry takes. No source here names its members, so it has none; a value
/// crosses to the control as its underlying int.
/// </summary>
public enum FR_REFRESHOPTIONS
{
}
}
