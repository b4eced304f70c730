/*
 * Carries out a Continue click: checks that a saved game can be resumed, then drives the start
 * screen either to join the saved server or to start the saved world. Joining selects the
 * character, may preset the game's server password from the stored one, and calls the game's own
 * join. Starting a world fills the world screen's fields and then starts the world, or shows that
 * screen when the game would refuse. Two flags link calls across time: _passwordSet lets
 * ClearPassword undo a preset once, and _usedStoredPassword lets PasswordRefused forget the stored
 * password only when it was sent.
 */
using System;
using TMPro;

namespace Continue
{
    internal static class Resume
    {
        private static bool _passwordSet;
        private static bool _usedStoredPassword;

        internal static bool CanResume(LastGame game)
        {
            // Requires every game binding, the character file, and a world or join target that
            // still resolves.
            if (!GameAccess.Ready || !ProfileExists(game))
                return false;
            if (game.IsWorld)
                return game.TryFindWorld(out World _);
            return game.TryGetJoinData(out ServerJoinData _);
        }

        internal static void Start(FejdStartup startup, LastGame game)
        {
            if (game.IsWorld)
                StartWorld(startup, game);
            else
                JoinServer(startup, game);
        }

        private static void JoinServer(FejdStartup startup, LastGame server)
        {
            if (!server.TryGetJoinData(out ServerJoinData data) || !ProfileExists(server))
            {
                Log.Info("Cannot resume: server or character " + server.Profile + " not found.");
                return;
            }

            GameAccess.SelectCharacter(startup, server.Profile, server.ProfileSource);

            _usedStoredPassword = false;
            string password = StoredPassword(server);
            // A password already set in the game is not overwritten.
            if (password != null && FejdStartup.ServerPassword == null)
            {
                GameAccess.SetServerPassword(password);
                // Both flags are set only when a stored password was actually handed to the game.
                _passwordSet = true;
                _usedStoredPassword = true;
            }

            Log.Info("Resuming: " + server.Summary + ".");
            startup.SetServerToJoin(data);
            startup.JoinServer();
        }

        // The world screen is driven like a player would: check state synchronised, then start.
        // Anything the game would refuse (password missing, EULA not accepted) shows the world
        // screen instead.
        private static void StartWorld(FejdStartup startup, LastGame game)
        {
            if (!game.TryFindWorld(out World world) || !ProfileExists(game))
            {
                Log.Info("Cannot resume: world " + game.DisplayName + " or character " + game.Profile + " not found.");
                return;
            }

            // The same selections the character and world screens would make, done before
            // OnWorldStart reads the fields below.
            GameAccess.SelectCharacter(startup, game.Profile, game.ProfileSource);
            GameAccess.SetSelectedProfile(startup, game.Profile);
            GameAccess.SelectedWorld(startup) = world;

            // Becomes an empty string when no password is stored or remembering is off, which
            // leaves the field blank.
            string password = StoredPassword(game) ?? "";
            ((TMP_InputField)startup.m_serverPassword).text = password;
            startup.m_publicServerToggle.SetIsOnWithoutNotify(game.PublicServer);
            startup.m_crossplayServerToggle.SetIsOnWithoutNotify(game.Crossplay);

            // Crossplay privilege is granted only while the SameOnlinePlatformOnly preference is
            // 1, which is also the default when it is unset.
            bool sameOnlinePlatformOnly = PlatformPrefs.GetInt("SameOnlinePlatformOnly", 1) == 1;
            Splatform.PlatformManager.DistributionPlatform.PrivilegeProvider?.SetCrossplayPrivilege(sameOnlinePlatformOnly ? Splatform.PrivilegeResult.Granted : Splatform.PrivilegeResult.NotGranted);

            // Public or crossplay matters only for an open server. A solo world is always ready;
            // an open one needs the EULA accepted and, when public, a password that
            // IsPublicPasswordValid accepts for that world.
            bool public_ = game.OpenServer && (game.PublicServer || game.Crossplay);
            bool ready = !game.OpenServer || (PlatformPrefs.GetBool("EulaAccepted", false) && (!public_ || GameAccess.IsPublicPasswordValid(startup, password, world)));

            // The toggle is reset without notifying listeners, so that setting isOn afterwards
            // fires its handlers when the saved value is on.
            startup.m_openServerToggle.SetIsOnWithoutNotify(false);
            if (!ready)
            {
                Log.Info("Resuming " + game.Summary + ": password missing or EULA not accepted, showing the world screen.");
                // The world screen is shown first and the toggle set afterwards; the player then
                // finishes what the game requires.
                GameAccess.ShowStartGame(startup);
                startup.m_openServerToggle.isOn = game.OpenServer;
                return;
            }

            startup.m_openServerToggle.isOn = game.OpenServer;
            Log.Info("Resuming: " + game.Summary + ".");
            startup.OnWorldStart();
        }

        internal static void OnMenu()
        {
            ClearPassword();
            _usedStoredPassword = false;
        }

        internal static void ClearPassword()
        {
            if (!_passwordSet)
                return;
            _passwordSet = false;
            // Null clears the preset password in the game.
            GameAccess.SetServerPassword(null);
        }

        // Called once the server has accepted us: the stored password worked.
        internal static void Connected()
        {
            _usedStoredPassword = false;
        }

        // Forget the stored password if the server refused it.
        internal static void PasswordRefused()
        {
            if (!_usedStoredPassword)
                return;
            _usedStoredPassword = false;
            if (LastGame.ForgetPassword())
                Log.Info("The server refused the remembered password: forgotten, the game will ask for it again.");
        }

        private static string StoredPassword(LastGame game)
        {
            // With RememberPassword off, a password still present in the record is ignored.
            return Settings.RememberPassword.Value ? game.Password : null;
        }

        private static bool ProfileExists(LastGame game)
        {
            foreach (PlayerProfile profile in SaveSystem.GetAllPlayerProfiles())
            {
                // Same match rule as TryFindWorld: file source and exact file name.
                if (profile.m_fileSource == game.ProfileSource && string.Equals(profile.GetFilename(), game.Profile, StringComparison.Ordinal))
                    return true;
            }
            return false;
        }
    }
}
