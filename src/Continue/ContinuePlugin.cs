/*
 * Plugin entry point. On load it hooks up logging, binds the configuration, resolves the game
 * members the mod calls, then applies each Harmony patch class of this assembly separately. If one
 * class cannot be patched, only that class fails and is logged; Log.Fail still switches the mod
 * off for the session. Setting changes are then watched: the three button settings refresh the
 * button, and turning RememberPassword off erases any saved password. OnDestroy removes the
 * patches made under this plugin's Harmony id.
 */
using BepInEx;
using HarmonyLib;

namespace Continue
{
    [BepInPlugin(PluginGuid, PluginName, PluginVersion)]
    [BepInProcess("valheim.exe")]
    internal sealed class ContinuePlugin : BaseUnityPlugin
    {
        internal const string PluginGuid = "cybetec.Continue";
        internal const string PluginName = "Continue";
        internal const string PluginVersion = "1.0.0";

        private Harmony _harmony;

        private void Awake()
        {
            Log.Init(Logger);

            Settings.Bind(Config);
            // Must run before any Refresh, because Resume.CanResume relies on GameAccess.Ready.
            GameAccess.Resolve();

            _harmony = new Harmony(PluginGuid);
            foreach (System.Type type in AccessTools.GetTypesFromAssembly(typeof(ContinuePlugin).Assembly))
            {
                try
                {
                    // Only types that carry a HarmonyPatch attribute themselves are processed,
                    // such as the nested patch classes.
                    if (type.GetCustomAttributes(typeof(HarmonyPatch), false).Length == 0)
                        continue;
                    _harmony.CreateClassProcessor(type).Patch();
                }
                catch (System.Exception error)
                {
                    Log.Fail("patch " + type.FullName, error);
                }
            }

            WatchSettings();
            Log.Info(PluginName + " " + PluginVersion + " loaded.");
        }

        private static void WatchSettings()
        {
            Settings.Enabled.SettingChanged += OnButtonSettingChanged;
            Settings.ButtonLabel.SettingChanged += OnButtonSettingChanged;
            Settings.ShowGameName.SettingChanged += OnButtonSettingChanged;

            Settings.RememberPassword.SettingChanged += (sender, args) => ForgetPasswordIfDisabled();
            // Also applied once at load, so a password saved earlier is erased when the game
            // starts with the setting off.
            ForgetPasswordIfDisabled();
        }

        private static void OnButtonSettingChanged(object sender, System.EventArgs args)
        {
            try
            {
                ContinueButton.Refresh();
            }
            catch (System.Exception error)
            {
                Log.Fail("ContinueButton.Refresh", error);
            }
        }

        private static void ForgetPasswordIfDisabled()
        {
            try
            {
                if (!Settings.RememberPassword.Value && LastGame.ForgetPassword())
                    Log.Info("RememberPassword is disabled: the remembered password is erased.");
            }
            catch (System.Exception error)
            {
                Log.Fail("ForgetPassword", error);
            }
        }

        private void OnDestroy()
        {
            // Null-conditional because Awake may have stopped before the Harmony instance was
            // created.
            _harmony?.UnpatchSelf();
        }
    }
}
