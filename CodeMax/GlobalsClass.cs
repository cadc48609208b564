/*
 * Exposes a second creatable COM object whose methods take no editor instance: they register and
 * look up languages by name, read and write hot key tables, store macros by number, and name or
 * register commands. As with CodeMaxClass, every member is an extern InternalCall routed by DispId
 * to the registered object, and the class holds no managed state.
 */
namespace CodeMax
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("ECEDB948-AC41-11D2-AB20-000000000000")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("FindMRUList")]
    public class GlobalsClass : IGlobals, Globals
    {
        /// <summary>
        /// Languages go in here under a string name and come back by that same name through
        /// GetLanguageDef; UnregisterLanguage removes one by name, and UnregisterAllLanguages
        /// removes them all.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern void RegisterLanguage([In, MarshalAs(UnmanagedType.BStr)] string strName, [In, MarshalAs(UnmanagedType.Interface)] Language LanguageDef);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void UnregisterLanguage([In, MarshalAs(UnmanagedType.BStr)] string strName);

        /// <summary>
        /// The hot key table crosses as a SAFEARRAY; GetHotKeys fills an out Array, and SetHotKeys
        /// takes one by reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void GetHotKeys(out Array HotKeysBuff);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void SetHotKeys([In] ref Array HotKeysBuff);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern void ResetDefaultHotKeys();

        /// <summary>
        /// lNum picks one of the hot keys bound to lCmd, and GetNumHotKeysForCmd reports how many
        /// there are to pick from.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern HotKey GetHotKeyForCmd([In] cmCommand lCmd, [In] int lNum);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern int GetNumHotKeysForCmd([In] cmCommand lCmd);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void RegisterHotKey([In, MarshalAs(UnmanagedType.Interface)] HotKey pHotKey, [In] cmCommand lCmd);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern void UnregisterHotKey([In, MarshalAs(UnmanagedType.Interface)] HotKey pHotKey);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetCommandString([In] cmCommand lCmd, [In] bool bDescription);

        /// <summary>
        /// Macros are addressed by an integer slot and exchanged as SAFEARRAY buffers, the same way
        /// as the hot key table.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        public virtual extern void GetMacro([In] int lMacro, out Array MacroBuff);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern void SetMacro([In] int lMacro, [In] ref Array MacroBuff);

        /// <summary>
        /// Takes a plain int id, not a cmCommand, so ids outside that enum can be registered along
        /// with a name and a description.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        public virtual extern void RegisterCommand([In] int lCmdId, [In, MarshalAs(UnmanagedType.BStr)] string strName, [In, MarshalAs(UnmanagedType.BStr)] string strDescription);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        public virtual extern void UnregisterCommand([In] int lCmdId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Language GetLanguageDef([In, MarshalAs(UnmanagedType.BStr)] string strName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(17)]
        public virtual extern void UnregisterAllLanguages();
    }
}
