// Stand-in for the editor's Globals, Language and HotKey COM objects: the managed classes named by
// the [CoClass] of the CodeMax.Globals, CodeMax.Language and CodeMax.HotKey interfaces, so that
// `New CodeMax.Globals` and the others work without COM. The registered languages and hot keys are
// process-wide, shared by every Globals instance and by every editor (CodeMaxControl.Language).
using System;
using System.Collections.Generic;

namespace CodeMax
{
    public class GlobalsObject : Globals
    {
        static readonly Dictionary<string, Language> languages = new Dictionary<string, Language>(StringComparer.OrdinalIgnoreCase);
        static readonly List<KeyValuePair<HotKey, cmCommand>> hotKeys = new List<KeyValuePair<HotKey, cmCommand>>();

        /// <summary>The definition registered under this name, or null.</summary>
        internal static Language Find(string name)
        {
            lock (languages)
                return name != null && languages.TryGetValue(name, out Language def) ? def : null;
        }

        public void RegisterLanguage(string strName, Language LanguageDef)
        {
            lock (languages) languages[strName] = LanguageDef;
        }

        public void UnregisterLanguage(string strName)
        {
            lock (languages) languages.Remove(strName);
        }

        public void UnregisterAllLanguages()
        {
            lock (languages) languages.Clear();
        }

        public Language GetLanguageDef(string strName) => Find(strName);

        public void RegisterHotKey(HotKey pHotKey, cmCommand lCmd)
        {
            lock (hotKeys) hotKeys.Add(new KeyValuePair<HotKey, cmCommand>(pHotKey, lCmd));
        }

        /// <summary>Removes every binding of the same key.</summary>
        public void UnregisterHotKey(HotKey pHotKey)
        {
            lock (hotKeys) hotKeys.RemoveAll(k => string.Equals(k.Key.VirtKey1, pHotKey.VirtKey1, StringComparison.OrdinalIgnoreCase));
        }

        /// <summary>
        /// These members throw NotSupportedException in this stub, whereas the CodeMax Globals
        /// object carries them out; the stub keeps only language registration and lookup and hot
        /// key registration and removal, in static collections shared by every instance.
        /// </summary>
        public void GetHotKeys(out Array HotKeysBuff) => throw new NotSupportedException();
        public void SetHotKeys(ref Array HotKeysBuff) => throw new NotSupportedException();
        public void ResetDefaultHotKeys() => throw new NotSupportedException();
        public HotKey GetHotKeyForCmd(cmCommand lCmd, int lNum) => throw new NotSupportedException();
        public int GetNumHotKeysForCmd(cmCommand lCmd) => throw new NotSupportedException();
        public string GetCommandString(cmCommand lCmd, bool bDescription) => throw new NotSupportedException();
        public void GetMacro(int lMacro, out Array MacroBuff) => throw new NotSupportedException();
        public void SetMacro(int lMacro, ref Array MacroBuff) => throw new NotSupportedException();
        public void RegisterCommand(int lCmdId, string strName, string strDescription) => throw new NotSupportedException();
        public void UnregisterCommand(int lCmdId) => throw new NotSupportedException();
    }

    public class LanguageObject : Language
    {
        public bool CaseSensitive { get; set; }
        public string Keywords { get; set; }
        public string Operators { get; set; }
        public string SingleLineComments { get; set; }
        public string MultiLineComments1 { get; set; }
        public string MultiLineComments2 { get; set; }
        public string ScopeKeywords1 { get; set; }
        public string ScopeKeywords2 { get; set; }
        public string StringDelims { get; set; }
        public string EscapeChar { get; set; }
        public string TerminatorChar { get; set; }
        public string TagElementNames { get; set; }
        public string TagAttributeNames { get; set; }
        public string TagEntities { get; set; }
        public cmLangStyle Style { get; set; }
    }

    public class HotKeyObject : HotKey
    {
        public string VirtKey1 { get; set; }
    }
}
