// Stand-in for Infragistics.Win.AppStyling.StyleManager, RoleState and the style library classes of
// Infragistics.Win.AppStyling.Runtime (Infragistics4.Win.v19.2): the application's style library of
// style sets, role styles and per-state appearances. The style manager holds the library in force; a
// library is copied from it and put back into it. The stand-in draws no styles and reads no style
// file (.isl): loading one opens it and puts an empty library in force.
using System;
using System.Collections.Generic;
using System.IO;
using Infragistics.Win.AppStyling.Runtime;

namespace Infragistics.Win.AppStyling
{
    public enum RoleState { Normal, HotTracked, Pressed }

    public static class StyleManager
    {
        internal static ApplicationStyleLibrary Library = new ApplicationStyleLibrary();

        /// <summary>Puts the library of a style file in force (the stand-in's: one with no styles).</summary>
        public static void Load(string fileName) { using (var f = File.OpenRead(fileName)) Load(f); }
        public static void Load(Stream stream)
        {
            if (stream == null) throw new ArgumentNullException("stream");
            Library = new ApplicationStyleLibrary();
        }
    }
}

namespace Infragistics.Win.AppStyling.Runtime
{
    public class AppearanceSettings
    {
        public Appearance Appearance { get; } = new Appearance();
    }

    public class StateSettings : AppearanceSettings
    {
        internal StateSettings(RoleState state) { State = state; }
        public RoleState State { get; private set; }
    }

    public class StateSettingsCollection
    {
        private readonly Dictionary<RoleState, StateSettings> states = new Dictionary<RoleState, StateSettings>();
        public bool Exists(RoleState state) { return states.ContainsKey(state); }
        public StateSettings this[RoleState state] { get { return states[state]; } }
        public StateSettings Add(RoleState state) { var s = new StateSettings(state); states[state] = s; return s; }
        public StateSettings GetState(RoleState state, bool create) { StateSettings s; return states.TryGetValue(state, out s) ? s : create ? Add(state) : null; }
        internal void CopyTo(StateSettingsCollection to)
        {
            foreach (var s in states.Values)
            {
                var t = to.Add(s.State).Appearance;
                t.BackColor = s.Appearance.BackColor; t.ForeColor = s.Appearance.ForeColor; t.Image = s.Appearance.Image;
            }
        }
    }

    public class StyleSettings
    {
        internal StyleSettings(string role) { Role = role; }
        public string Role { get; private set; }
        public StateSettingsCollection States { get; } = new StateSettingsCollection();
    }

    public class RoleStylesCollection
    {
        private readonly Dictionary<string, StyleSettings> styles = new Dictionary<string, StyleSettings>(StringComparer.OrdinalIgnoreCase);
        /// <summary>The style of a role, made when asked to and missing.</summary>
        public StyleSettings GetStyle(string role, bool create)
        {
            StyleSettings s;
            if (!styles.TryGetValue(role, out s) && create) styles[role] = s = new StyleSettings(role);
            return s;
        }
        internal void CopyTo(RoleStylesCollection to) { foreach (var s in styles.Values) s.States.CopyTo(to.GetStyle(s.Role, true).States); }
    }

    public class StyleSetSettings
    {
        internal StyleSetSettings(string key) { Key = key; }
        public string Key { get; private set; }
        public RoleStylesCollection RoleStyles { get; } = new RoleStylesCollection();
    }

    public class StyleSetsCollection
    {
        private readonly List<StyleSetSettings> sets = new List<StyleSetSettings>();
        public int Count { get { return sets.Count; } }
        public StyleSetSettings this[int index] { get { return sets[index]; } }
        public StyleSetSettings this[string key] { get { return sets.Find(s => string.Equals(s.Key, key, StringComparison.OrdinalIgnoreCase)); } }
        public StyleSetSettings Add(string key) { var s = new StyleSetSettings(key); sets.Add(s); return s; }
        internal void Clear() { sets.Clear(); }
    }

    public class ApplicationStyleLibrary
    {
        public StyleSetsCollection StyleSets { get; } = new StyleSetsCollection();
        public string DefaultStyleSet { get; set; }

        /// <summary>Takes a copy of the library in force.</summary>
        public void LoadFromStyleManager() { StyleManager.Library.CopyTo(this); }
        /// <summary>Puts a copy of this library in force.</summary>
        public void UpdateStyleManager() { var l = new ApplicationStyleLibrary(); CopyTo(l); StyleManager.Library = l; }

        private void CopyTo(ApplicationStyleLibrary to)
        {
            to.StyleSets.Clear();
            for (int i = 0; i < StyleSets.Count; i++) StyleSets[i].RoleStyles.CopyTo(to.StyleSets.Add(StyleSets[i].Key).RoleStyles);
            to.DefaultStyleSet = DefaultStyleSet;
        }
    }
}
