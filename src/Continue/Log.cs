using System;
using System.Collections.Generic;
using BepInEx.Logging;

namespace Continue
{
    internal static class Log
    {
        private static ManualLogSource _source;
        /// <summary>
        /// Keys carry a "w:" or "e:" prefix so a warning and an error with the same name are each
        /// shown once.
        /// </summary>
        private static readonly HashSet<string> Reported = new HashSet<string>();

        // Set by the first failure: from then on the mod does as little as possible and
        // leaves no trace in the game (no button, the original flow untouched).
        internal static bool SafeMode { get; private set; }

        internal static void Init(ManualLogSource source)
        {
            _source = source;
        }

        internal static void Info(string message)
        {
            _source?.LogInfo(message);
        }

        internal static void WarnOnce(string key, string message)
        {
            if (Reported.Add("w:" + key))
                _source?.LogWarning(message);
        }

        /// <summary>
        /// Any single failure disables the mod until restart; the disabling message itself is
        /// logged only once.
        /// </summary>
        internal static void Fail(string key, Exception error)
        {
            if (Reported.Add("e:" + key))
                _source?.LogError("[" + key + "] " + error);
            if (SafeMode)
                return;
            SafeMode = true;
            _source?.LogError("Continue is disabled for this session: no Continue button until the game restarts.");
        }
    }
}
