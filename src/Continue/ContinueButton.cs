/*
 * Adds a Continue button to the start menu that resumes the last recorded game, and keeps the
 * button in step with the settings. After the start screen's Start runs, the postfix resets
 * Resume's password state and calls Refresh. Refresh removes the button when the feature is off,
 * relabels it when it exists, or else loads the saved LastGame and, if Resume can resume it,
 * clones the first menu button and puts the copy in front of the menu's button array. The button
 * and its game stay in static fields for later Refresh calls from setting changes. A click hands
 * the game to Resume.Start.
 */
using HarmonyLib;
using UnityEngine;
using UnityEngine.UI;

namespace Continue
{
    internal static class ContinueButton
    {
        /// <summary>
        /// Null until Add succeeds. Unity's bool test on objects also reads as false once the
        /// button is destroyed with its menu, so Refresh then builds a new one.
        /// </summary>
        private static Button _button;
        /// <summary>
        /// The game the button was built for. A relabel reuses this record and does not reread the
        /// file.
        /// </summary>
        private static LastGame _game;

        internal static void Refresh()
        {
            FejdStartup startup = FejdStartup.instance;
            if (Log.SafeMode || !startup)
                return;

            if (!Settings.Enabled.Value)
            {
                Remove(startup);
                return;
            }

            // An existing button only needs its label redone, since ButtonLabel or ShowGameName
            // may have changed.
            if (_button)
                SetText(_button, Label(_game));
            else
                Add(startup);
        }

        private static void Add(FejdStartup startup)
        {
            LastGame game = LastGame.Load();
            // No button when nothing was saved yet, or the saved world, server or character no
            // longer resolves.
            if (game == null || !Resume.CanResume(game))
                return;

            // A reference to the start screen's own field, so the assignment below replaces the
            // array inside the game.
            ref Button[] buttons = ref GameAccess.MenuButtons(startup);
            if (buttons == null || buttons.Length == 0)
                return;

            // Cloned from an existing cell so that the game's own navigation (which iterates
            // over m_menuButtons: gamepad, arrow keys) treats it as a regular menu button.
            Button button = Create(buttons[0], Label(game));
            button.onClick.AddListener(() => OnClick(startup, game));

            // Continue goes first. For example, a menu of 5 buttons becomes 6, with Continue at
            // index 0 and the others moved to 1–5.
            Button[] list = new Button[buttons.Length + 1];
            list[0] = button;
            System.Array.Copy(buttons, 0, list, 1, buttons.Length);
            buttons = list;

            _button = button;
            _game = game;
        }

        private static void Remove(FejdStartup startup)
        {
            if (!_button)
                return;

            Button removed = _button;
            ref Button[] buttons = ref GameAccess.MenuButtons(startup);
            // Rebuilds the array without the Continue button; the other buttons keep their order.
            buttons = System.Array.FindAll(buttons, button => button != removed);
            Object.Destroy(removed.gameObject);

            _button = null;
            _game = null;
        }

        private static Button Create(Button template, string label)
        {
            // Same parent and sibling index as the template, so the copy takes the template's
            // place in the layout and pushes it down one slot.
            GameObject instance = Object.Instantiate(template.gameObject, template.transform.parent);
            instance.name = "Continue";
            instance.transform.SetSiblingIndex(template.transform.GetSiblingIndex());

            Button button = instance.GetComponent<Button>();
            // A fresh event drops the listeners copied from the template, so Continue does not
            // also run the first menu action.
            button.onClick = new Button.ButtonClickedEvent();
            SetText(button, label);
            return button;
        }

        private static void SetText(Button button, string label)
        {
            // Tries a TextMeshPro label first, then the older UI Text, including inactive
            // children. If neither is found, the template's text stays.
            TMPro.TMP_Text text = button.GetComponentInChildren<TMPro.TMP_Text>(true);
            if (text)
            {
                text.text = label;
                return;
            }

            Text uiText = button.GetComponentInChildren<Text>(true);
            if (uiText)
                uiText.text = label;
        }

        private static string Label(LastGame game)
        {
            // A blank ButtonLabel falls back to the localized word. For example, label "Continue"
            // and name "Home" give "Continue (Home)"; with ShowGameName off or no name, the result
            // is just "Continue".
            string spent = Settings.ButtonLabel.Value;
            if (string.IsNullOrWhiteSpace(spent))
                spent = GameLabel();

            string name = game.DisplayName;
            return Settings.ShowGameName.Value && !string.IsNullOrEmpty(name) ? spent + " (" + name + ")" : spent;
        }

        private static string GameLabel()
        {
            string text = Localization.instance.Localize("$menu_continue");
            // An empty result, or one starting with '[', is treated as an untranslated token and
            // replaced by "Continue".
            return string.IsNullOrEmpty(text) || text[0] == '[' ? "Continue" : text;
        }

        private static void OnClick(FejdStartup startup, LastGame game)
        {
            // Any exception goes to Log.Fail, which also turns the mod off for the rest of the
            // session.
            try
            {
                Resume.Start(startup, game);
            }
            catch (System.Exception error)
            {
                Log.Fail("Resume", error);
            }
        }

        [HarmonyPatch(typeof(FejdStartup), "Start")]
        private static class StartPatch
        {
            private static void Postfix()
            {
                try
                {
                    // Resets any password preset by an earlier attempt before the button is built.
                    Resume.OnMenu();
                    Refresh();
                }
                catch (System.Exception error)
                {
                    Log.Fail("ContinueButton", error);
                }
            }
        }
    }
}
