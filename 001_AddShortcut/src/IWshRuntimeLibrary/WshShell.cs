/*
 * Declares a COM interface, identified by its GUID and reached through IDispatch, whose one member
 * CreateShortcut takes a link path as a BSTR and returns the shortcut as an object.
 */
namespace IWshRuntimeLibrary
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("F935DC21-1CF0-11D0-ADB9-00C04FD58A0B"), TypeIdentifier, InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport]
    public interface WshShell
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x3ea)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateShortcut([In, MarshalAs(UnmanagedType.BStr)] string PathLink);
    }
}
