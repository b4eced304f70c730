/*
 * Holds the last world or server target and round-trips it through a key=value text file.
 * FromWorld and FromServer build records from game objects; TryFindWorld and TryGetJoinData turn a
 * loaded record back into an existing world or a join target, and fail when it no longer resolves.
 * Save writes only non-empty values to a temporary file, which then takes the old file's place.
 * Load reads the lines back and rejects a file that lacks a usable type, its world, or a profile.
 * Protect and Unprotect use the plugin GUID as entropy and store Base64 text; a failure there only
 * drops the password.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Security.Cryptography;
using System.Text;
using BepInEx;
using Splatform;
using UnityEngine;

namespace Continue
{
    // The last Start/Continue target, saved in a plain text file in the BepInEx config folder.
    // Only the password is sensitive: it is encrypted for the current Windows user.
    internal sealed class LastGame
    {
        private const string WorldType = "World";
        /// <summary>
        /// Extra entropy for ProtectedData, so a value encrypted with other entropy does not
        /// decrypt here.
        /// </summary>
        private static readonly byte[] Entropy = Encoding.UTF8.GetBytes(ContinuePlugin.PluginGuid);

        /// <summary>
        /// True for a world started locally, where the world fields apply. Otherwise the server
        /// fields selected by Type apply.
        /// </summary>
        internal bool IsWorld;

        internal ServerJoinDataType Type;
        internal string Host;
        internal ushort Port;
        internal ulong SteamId;
        internal string PlayFabId;
        internal string Owner;

        internal string WorldFile;
        internal FileHelpers.FileSource WorldSource;
        internal bool OpenServer;
        internal bool PublicServer;
        internal bool Crossplay;

        internal string Name;
        internal string Profile;
        internal FileHelpers.FileSource ProfileSource;
        internal string Password;

        /// <summary>
        /// Save's temporary file sits beside this path, with ".tmp" appended.
        /// </summary>
        private static string FilePath { get { return Path.Combine(Paths.ConfigPath, ContinuePlugin.PluginGuid + ".last.txt"); } }

        internal string DisplayName
        {
            get
            {
                // Fallback order: the saved name, then the world file, then host:port for an IP
                // server. For example, host "h" and port 2456 give "h:2456". Other server types
                // without a name give an empty string.
                if (!string.IsNullOrEmpty(Name))
                    return Name;
                if (IsWorld)
                    return WorldFile ?? "";
                return Type == ServerJoinDataType.IpPort ? Host + ":" + Port : "";
            }
        }

        internal string Summary
        {
            get
            {
                if (!IsWorld)
                    return DisplayName + " (" + Type + "), character " + Profile;
                // For example, an open public server without crossplay reads "open, public", and a
                // closed one reads "solo".
                string how = OpenServer ? "open" + (PublicServer ? ", public" : "") + (Crossplay ? ", crossplay" : "") : "solo";
                return "world " + DisplayName + " (" + how + "), character " + Profile;
            }
        }

        internal static LastGame FromServer(ServerJoinData data, string profile, FileHelpers.FileSource profileSource)
        {
            // The bool result is ignored; whatever name is output is stored, and an empty one
            // makes DisplayName fall back.
            MultiBackendMatchmaking.TryGetServerName(data, out string name);
            LastGame game = new LastGame { Type = data.m_type, Name = name, Profile = profile, ProfileSource = profileSource };
            switch (data.m_type)
            {
                case ServerJoinDataType.IpPort:
                    game.Host = data.Dedicated.m_host;
                    game.Port = data.Dedicated.m_port;
                    // An IP entry without a host cannot be rejoined, so no record is made.
                    return string.IsNullOrEmpty(game.Host) ? null : game;
                case ServerJoinDataType.Steam:
                    game.SteamId = data.SteamUser.m_joinUserID.m_SteamID;
                    return game;
                case ServerJoinDataType.PlayFab:
                    game.PlayFabId = data.PlayFabUser.m_remotePlayerId;
                    // Kept as text; TryGetJoinData parses it back.
                    game.Owner = data.m_owner.ToString();
                    return game;
                default:
                    return null;
            }
        }

        internal static LastGame FromWorld(World world, bool openServer, bool publicServer, bool crossplay, string profile, FileHelpers.FileSource profileSource)
        {
            return new LastGame
            {
                IsWorld = true,
                WorldFile = world.m_worldName,
                WorldSource = world.m_fileSource,
                Name = world.m_name,
                OpenServer = openServer,
                PublicServer = publicServer,
                Crossplay = crossplay,
                Profile = profile,
                ProfileSource = profileSource
            };
        }

        internal bool TryGetJoinData(out ServerJoinData data)
        {
            switch (Type)
            {
                case ServerJoinDataType.IpPort:
                    data = new ServerJoinData(new ServerJoinDataDedicated(Host, Port));
                    return data.IsValid;
                case ServerJoinDataType.Steam:
                    data = new ServerJoinData(new ServerJoinDataSteamUser(SteamId));
                    return data.IsValid;
                case ServerJoinDataType.PlayFab:
                    // When the owner text does not parse, the join data is built from the remote
                    // id alone.
                    data = Splatform.PlatformUserID.TryParse(Owner, out Splatform.PlatformUserID user) ? new ServerJoinData(new ServerJoinDataPlayFabUser(PlayFabId), user) : new ServerJoinData(new ServerJoinDataPlayFabUser(PlayFabId));
                    return data.IsValid;
                default:
                    data = ServerJoinData.None;
                    return data.IsValid;
            }
        }

        internal bool TryFindWorld(out World world)
        {
            foreach (World found in SaveSystem.GetWorldList())
            {
                // Matches by file source and exact, case-sensitive file name; the display name is
                // not used.
                if (found.m_fileSource == WorldSource && string.Equals(found.m_worldName, WorldFile, StringComparison.Ordinal))
                {
                    world = found;
                    return true;
                }
            }
            world = null;
            return false;
        }

        internal static LastGame Load()
        {
            if (!File.Exists(FilePath))
                return null;

            Dictionary<string, string> values = new Dictionary<string, string>();
            foreach (string line in File.ReadAllLines(FilePath, Encoding.UTF8))
            {
                // Splits on the first '=', so a value may itself contain '='. Lines with no '=' or
                // starting with one are skipped, and a repeated key keeps its last value.
                int at = line.IndexOf('=');
                if (at > 0)
                    values[line.Substring(0, at)] = line.Substring(at + 1);
            }

            bool world = Value(values, "type") == WorldType;
            ServerJoinDataType type = default;
            // A world needs a "world" entry, and a server needs a type that names an enum member;
            // both need a profile. For example, "type=Steam" parses, while "type=Foo" makes the
            // file unreadable.
            if ((world ? Value(values, "world") == null : !TryEnum(values, "type", out type)) || !values.TryGetValue("profile", out string profile))
            {
                Log.WarnOnce("load", FilePath + " is unreadable, ignored.");
                return null;
            }

            LastGame game = new LastGame
            {
                IsWorld = world,
                Type = type,
                Host = Value(values, "host"),
                PlayFabId = Value(values, "playFabId"),
                Owner = Value(values, "owner"),
                WorldFile = Value(values, "world"),
                OpenServer = Value(values, "open") == "1",
                PublicServer = Value(values, "public") == "1",
                Crossplay = Value(values, "crossplay") == "1",
                Name = Value(values, "name"),
                Profile = profile
            };
            // A missing or bad number leaves 0, and a missing source leaves the enum default.
            // These match the values Save omits or writes by default.
            ushort.TryParse(Value(values, "port"), out game.Port);
            ulong.TryParse(Value(values, "steamId"), out game.SteamId);
            TryEnum(values, "worldSource", out game.WorldSource);
            TryEnum(values, "profileSource", out game.ProfileSource);
            // A password that cannot be decrypted loads as null, and the rest of the record is
            // still used.
            game.Password = Unprotect(Value(values, "password"));
            return game;
        }

        // True if there was a remembered password to forget: false avoids writing the file
        // over and over while the feature stays disabled.
        internal static bool ForgetPassword()
        {
            // Rewrites the whole record without the password.
            LastGame game = Load();
            if (game == null || game.Password == null)
                return false;
            game.Password = null;
            game.Save();
            return true;
        }

        internal void Save()
        {
            StringBuilder text = new StringBuilder();
            Line(text, "type", IsWorld ? WorldType : Type.ToString());
            Line(text, "host", Host);
            // Zero and false values are left out; Load reads absent keys back as the same
            // defaults.
            Line(text, "port", Port == 0 ? null : Port.ToString());
            Line(text, "steamId", SteamId == 0 ? null : SteamId.ToString());
            Line(text, "playFabId", PlayFabId);
            Line(text, "owner", Owner);
            Line(text, "world", WorldFile);
            Line(text, "worldSource", IsWorld ? WorldSource.ToString() : null);
            Line(text, "open", Flag(OpenServer));
            Line(text, "public", Flag(PublicServer));
            Line(text, "crossplay", Flag(Crossplay));
            Line(text, "name", Name);
            Line(text, "profile", Profile);
            Line(text, "profileSource", ProfileSource.ToString());
            Line(text, "password", Protect(Password));

            string temp = FilePath + ".tmp";
            // The full text goes to the temporary file first, so if this write fails, the previous
            // file is untouched.
            File.WriteAllText(temp, text.ToString(), new UTF8Encoding(false));
            if (File.Exists(FilePath))
                File.Delete(FilePath);
            File.Move(temp, FilePath);
        }

        private static void Line(StringBuilder text, string key, string value)
        {
            if (!string.IsNullOrEmpty(value))
                text.Append(key).Append('=').Append(value.Replace('\r', ' ').Replace('\n', ' ')).Append('\n');
        }

        private static string Flag(bool value) { return value ? "1" : null; }

        private static string Value(Dictionary<string, string> values, string key)
        {
            return values.TryGetValue(key, out string value) ? value : null;
        }

        private static bool TryEnum<T>(Dictionary<string, string> values, string key, out T result) where T : struct
        {
            result = default;
            string value = Value(values, key);
            // With a string, Enum.IsDefined accepts only exact, case-sensitive names, so "1" or
            // "steam" is rejected rather than parsed.
            if (value == null || !Enum.IsDefined(typeof(T), value))
                return false;
            result = (T)Enum.Parse(typeof(T), value);
            return true;
        }

        private static string Protect(string password)
        {
            if (string.IsNullOrEmpty(password))
                return null;
            try
            {
                return Convert.ToBase64String(ProtectedData.Protect(Encoding.UTF8.GetBytes(password), Entropy, DataProtectionScope.CurrentUser));
            }
            catch (Exception error)
            {
                Log.WarnOnce("protect", "Cannot encrypt the password (" + error.GetType().Name + ": " + error.Message + "): it will not be remembered.");
                return null;
            }
        }

        private static string Unprotect(string stored)
        {
            if (string.IsNullOrEmpty(stored))
                return null;
            try
            {
                return Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(stored), Entropy, DataProtectionScope.CurrentUser));
            }
            catch (Exception error)
            {
                Log.WarnOnce("unprotect", "Cannot decrypt the remembered password (" + error.GetType().Name + ": " + error.Message + "): the game will ask for it again.");
                return null;
            }
        }
    }
}
