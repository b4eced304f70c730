/*
 * Records the last game the player started or joined by watching the game's own flow, with patches
 * that share static state. SetProfile remembers the chosen character, which both recording paths
 * require. Starting a world saves at once. Joining a server is recorded in stages: a pending
 * record is built when the game adds the server to its recent list, a non-empty password typed
 * into the game's dialog is kept, and the record is saved only when RPC_PeerInfo finds the client
 * connected. A password error from the server asks Resume to forget the stored password.
 */
using HarmonyLib;
using TMPro;

namespace Continue
{
    internal static class GameRecorder
    {
        /// <summary>
        /// Null until the game sets a profile; both recording paths return early without it.
        /// </summary>
        private static string _profile;
        private static FileHelpers.FileSource _profileSource;
        private static LastGame _pending;
        private static string _enteredPassword;

        [HarmonyPatch(typeof(Game), "SetProfile")]
        private static class SetProfilePatch
        {
            private static void Postfix(string filename, FileHelpers.FileSource fileSource)
            {
                _profile = filename;
                _profileSource = fileSource;
            }
        }

        // The world screen records what it is about to start, before the game starts its server.
        [HarmonyPatch(typeof(FejdStartup), "OnWorldStart")]
        private static class OnWorldStartPatch
        {
            /// <summary>
            /// Harmony's __state carries the m_startingWorld value from before the call into the
            /// postfix, so the postfix can tell whether this call started the world.
            /// </summary>
            private static void Prefix(bool ___m_startingWorld, out bool __state)
            {
                __state = ___m_startingWorld;
            }

            private static void Postfix(FejdStartup __instance, bool ___m_startingWorld, World ___m_world, bool __state)
            {
                try
                {
                    // OnWorldStart may return without starting anything (already starting, no world).
                    if (__state || !___m_startingWorld || ___m_world == null || !Settings.Enabled.Value || Log.SafeMode || string.IsNullOrEmpty(_profile))
                        return;

                    // Drops any pending server join, so a later RPC_PeerInfo cannot overwrite this
                    // world record.
                    _pending = null;
                    _enteredPassword = null;

                    bool open = __instance.m_openServerToggle.isOn;
                    LastGame game = LastGame.FromWorld(___m_world, open, __instance.m_publicServerToggle.isOn, __instance.m_crossplayServerToggle.isOn, _profile, _profileSource);
                    string password = ((TMP_InputField)__instance.m_serverPassword).text;
                    // The password is kept only for an open server, with RememberPassword on and a
                    // non-empty field; Save encrypts it.
                    game.Password = open && Settings.RememberPassword.Value && !string.IsNullOrEmpty(password) ? password : null;
                    game.Save();
                    Log.Info("Last game saved: " + game.Summary + (game.Password != null ? ", with its password." : ", without a password."));
                }
                catch (System.Exception error)
                {
                    Log.Fail("GameRecorder.OnWorldStart", error);
                }
            }
        }

        // The server list records where it is about to connect, once the game has kept a fresh recent entry for it.
        [HarmonyPatch(typeof(ServerListGui), "AddToRecentServersList")]
        private static class AddToRecentServersListPatch
        {
            private static void Postfix(ServerJoinData data)
            {
                try
                {
                    // Cleared first, so an invalid or unrecorded join never leaves an older
                    // server's record or password to be saved.
                    _pending = null;
                    _enteredPassword = null;
                    if (!Settings.Enabled.Value || Log.SafeMode)
                        return;
                    if (string.IsNullOrEmpty(_profile) || !data.IsValid)
                        return;
                    // FromServer returns null for an IP entry without a host or for an unknown
                    // type, which leaves nothing pending.
                    _pending = LastGame.FromServer(data, _profile, _profileSource);
                }
                catch (System.Exception error)
                {
                    Log.Fail("GameRecorder.AddToRecentServersList", error);
                }
            }
        }

        // Keeps the password the player enters in the game's dialog; an empty one is ignored.
        [HarmonyPatch(typeof(ZNet), "OnPasswordEntered")]
        private static class OnPasswordEnteredPatch
        {
            /// <summary>
            /// Runs before the game acts on the password. An empty entry keeps any earlier one.
            /// </summary>
            private static void Prefix(string pwd)
            {
                if (!string.IsNullOrEmpty(pwd))
                    _enteredPassword = pwd;
            }

            private static void Postfix()
            {
                try
                {
                    // Once the game has taken the typed password, any password that Resume preset
                    // is cleared.
                    Resume.ClearPassword();
                }
                catch (System.Exception error)
                {
                    Log.Fail("GameRecorder.OnPasswordEntered", error);
                }
            }
        }

        // The server has accepted us: only then save, with the password that was actually used.
        [HarmonyPatch(typeof(ZNet), "RPC_PeerInfo")]
        private static class RpcPeerInfoPatch
        {
            private static void Postfix(ZNet __instance)
            {
                try
                {
                    // Skipped on the hosting side, when no join is pending, or before the status
                    // has become Connected.
                    if (_pending == null || __instance.IsServer() || ZNet.GetConnectionStatus() != ZNet.ConnectionStatus.Connected)
                        return;

                    LastGame game = _pending;
                    _pending = null;
                    // Saves only a password typed in the dialog since the join began, and none
                    // when RememberPassword is off.
                    game.Password = Settings.RememberPassword.Value ? _enteredPassword : null;
                    _enteredPassword = null;
                    game.Save();
                    // Clears Resume's flag, so a later password error is not blamed on the stored
                    // password.
                    Resume.Connected();
                    Log.Info("Last game saved: " + game.Summary + (game.Password != null ? ", with its password." : ", without a password."));
                }
                catch (System.Exception error)
                {
                    Log.Fail("GameRecorder.RPC_PeerInfo", error);
                }
            }
        }

        // The server rejected us (wrong password): forget it, so that the next time the game asks for it again.
        [HarmonyPatch(typeof(ZNet), "RPC_Error")]
        private static class RpcErrorPatch
        {
            private static void Postfix(int error)
            {
                try
                {
                    // Other error codes leave the stored password alone.
                    if (error == (int)ZNet.ConnectionStatus.ErrorPassword)
                        Resume.PasswordRefused();
                }
                catch (System.Exception error2)
                {
                    Log.Fail("GameRecorder.RPC_Error", error2);
                }
            }
        }
    }
}
