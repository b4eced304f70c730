/*
 * Binds the non-public start-screen members that the mod drives to typed delegates and field
 * references; the plugin's Awake calls Resolve. Every binding goes through Get, which turns a
 * missing member or a binding exception into null and logs a warning once per member name. Ready
 * is true only when all seven bindings are non-null, and Resume.CanResume checks it before any
 * button is offered.
 */
using System;
using HarmonyLib;

namespace Continue
{
    // Every member of the game we touch is resolved here: a field or a method that disappears
    // in a later version of the game disables the Continue button, with a warning in the log.
    internal static class GameAccess
    {
        internal static Action<FejdStartup, string, FileHelpers.FileSource> SelectCharacter { get; private set; }
        internal static Action<FejdStartup, string> SetSelectedProfile { get; private set; }
        /// <summary>
        /// Bound to a static property setter, so the delegate takes only the password;
        /// Resume.ClearPassword passes null to clear it.
        /// </summary>
        internal static Action<string> SetServerPassword { get; private set; }
        internal static AccessTools.FieldRef<FejdStartup, World> SelectedWorld { get; private set; }
        internal static Func<FejdStartup, string, World, bool> IsPublicPasswordValid { get; private set; }
        internal static Action<FejdStartup> ShowStartGame { get; private set; }
        /// <summary>
        /// A by-reference accessor, so callers can replace the whole array inside the start screen,
        /// as ContinueButton does.
        /// </summary>
        internal static AccessTools.FieldRef<FejdStartup, UnityEngine.UI.Button[]> MenuButtons { get; private set; }

        internal static bool Ready
        {
            get
            {
                return SelectCharacter != null && SetSelectedProfile != null && SetServerPassword != null
                    && SelectedWorld != null && IsPublicPasswordValid != null
                    && ShowStartGame != null && MenuButtons != null;
            }
        }

        internal static void Resolve()
        {
            // Overloads are chosen by exact parameter types. A changed signature either resolves
            // to null or throws inside the lambda, and Get handles both cases.
            SelectCharacter = Get("FejdStartup.SelectCharacter", () => AccessTools.MethodDelegate<Action<FejdStartup, string, FileHelpers.FileSource>>(
                AccessTools.Method(typeof(FejdStartup), "SelectCharacter", new[] { typeof(string), typeof(FileHelpers.FileSource) })));
            SetSelectedProfile = Get("FejdStartup.SetSelectedProfile", () => AccessTools.MethodDelegate<Action<FejdStartup, string>>(
                AccessTools.Method(typeof(FejdStartup), "SetSelectedProfile", new[] { typeof(string) })));
            SetServerPassword = Get("FejdStartup.ServerPassword", () => AccessTools.MethodDelegate<Action<string>>(
                AccessTools.PropertySetter(typeof(FejdStartup), "ServerPassword")));
            SelectedWorld = Get("FejdStartup.m_world", () => AccessTools.FieldRefAccess<FejdStartup, World>("m_world"));
            IsPublicPasswordValid = Get("FejdStartup.IsPublicPasswordValid", () => AccessTools.MethodDelegate<Func<FejdStartup, string, World, bool>>(
                AccessTools.Method(typeof(FejdStartup), "IsPublicPasswordValid", new[] { typeof(string), typeof(World) })));
            ShowStartGame = Get("FejdStartup.ShowStartGame", () => AccessTools.MethodDelegate<Action<FejdStartup>>(
                AccessTools.Method(typeof(FejdStartup), "ShowStartGame", Type.EmptyTypes)));
            MenuButtons = Get("FejdStartup.m_menuButtons", () => AccessTools.FieldRefAccess<FejdStartup, UnityEngine.UI.Button[]>("m_menuButtons"));
        }

        /// <summary>
        /// The lambdas defer the reflection into this try block. The warning key is the member
        /// name, so a repeated Resolve logs each missing member only once.
        /// </summary>
        private static T Get<T>(string what, Func<T> resolve) where T : class
        {
            try
            {
                T value = resolve();
                if (value == null)
                    Log.WarnOnce(what, what + " not found in this version of the game, Continue button disabled.");
                return value;
            }
            catch (Exception error)
            {
                Log.WarnOnce(what, what + " unusable (" + error.GetType().Name + ": " + error.Message + "), Continue button disabled.");
                return null;
            }
        }
    }
}
