/*
 * Keeps named themes in one of two dictionaries, chosen once at construction. In design mode it
 * holds strong references in _themes; otherwise it holds weak references in _inDesignMode, so
 * registered themes can still be garbage collected. Every add, remove and read of an entry locks
 * one object, the SyncRoot of the dictionary in use, and runtime calls prune entries whose targets
 * were collected. Themes are keyed by their Name when AddTheme runs, so RemoveTheme(BaseTheme)
 * finds a theme only if its name has not changed since.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Resources;
using C1.Framework;

namespace C1.Win.C1Schedule.UI
{
    internal class ThemeRegistry
    {
        Dictionary<string, WeakReference> _inDesignMode = new Dictionary<string, WeakReference>();
        Dictionary<string, BaseTheme> _themes = new Dictionary<string, BaseTheme>();
        bool _cleaning;
        object _themeSyncObject;
        bool _isDesignTime;

        internal ThemeRegistry()
        {
            _isDesignTime = C1.Win.Design.DesignUtil.IsInDesignMode();
            // The lock object belongs to the dictionary this mode uses. The other dictionary is
            // never added to.
            _themeSyncObject = _isDesignTime ? ((ICollection)_themes).SyncRoot : ((ICollection)_inDesignMode).SyncRoot;
        }        
        
        public List<Theme> GetThemes()
        {
            var result = new List<Theme>();
            if (_isDesignTime)
                result.AddRange(_themes.Values);
            else
            {
                CleanCollection();
                lock (_themeSyncObject)
                {
                    // Entries whose target is no longer alive are skipped.
                    foreach (var pair in _inDesignMode)
                        if (pair.Value.IsAlive)
                            result.Add(pair.Value.Target as BaseTheme);
                }
            }
            return result;
        }
        
        public bool ContainsTheme(string key)
        {
            CleanCollection();
            if (!_isDesignTime)
                return _inDesignMode.ContainsKey(key);
            return _themes.ContainsKey(key);
        }
        
        public object SyncRoot
        {
            get
            {
                return _themeSyncObject;
            }
        }
        
        /// <summary>
        /// Dictionary.Add throws ArgumentException on a duplicate name. At runtime CleanCollection
        /// first drops any dead entry, so the name of a collected theme can be reused.
        /// </summary>
        public void AddTheme(BaseTheme tw)
        {
            if (_isDesignTime)
                lock (_themeSyncObject)
                {
                    _themes.Add(tw.Name, tw); 
                }
            else
            {
                CleanCollection();
                lock (_themeSyncObject)
                {
                    _inDesignMode.Add(tw.Name, new WeakReference(tw));
                }
            }
        }
        
        public void RemoveTheme(BaseTheme tw)
        {
            RemoveTheme(tw.Name);
        }
               
        public void RemoveTheme(string name)
        {
            if (_isDesignTime)
                lock (_themeSyncObject)
                {
                    _themes.Remove(name);
                }
            else
            {
                lock (_themeSyncObject)
                {
                    if (_inDesignMode.ContainsKey(name))
                        _inDesignMode.Remove(name);
                }

                CleanCollection();
            }
        }
        
        /// <summary>
        /// Returns null when the name is unknown, and at runtime also when the theme was collected.
        /// </summary>
        public BaseTheme GetTheme(string name)
        {
            if (_isDesignTime)
                lock (_themeSyncObject)
                {
                    if (_themes.ContainsKey(name))
                        return _themes[name];
                }
            else
            {
                CleanCollection();

                lock (_themeSyncObject)
                {
                    if (_inDesignMode.ContainsKey(name))
                        return (_inDesignMode[name].Target as BaseTheme);
                }
            }

            return null;
        }
        
        public void ClearThemes()
        {
            lock (_themeSyncObject)
            {
                _inDesignMode.Clear();
                _themes.Clear();
            }
        }
       
        /// <summary>
        /// Runs at runtime only. It gathers the keys of dead weak references under the lock and
        /// removes them afterwards, because a dictionary cannot be changed while it is enumerated.
        /// While a pass is running, _cleaning makes any other call return at once.
        /// </summary>
        private void CleanCollection()
        {
            if (_isDesignTime || _cleaning)
                return;
            _cleaning = true;

            var list = new List<string>();
            lock (_themeSyncObject)
            {
                foreach (var pair in _inDesignMode)
                    if (!pair.Value.IsAlive)
                        list.Add(pair.Key);
                foreach (var key in list)
                    _inDesignMode.Remove(key);
            }
            _cleaning = false;
        }
    }
}
