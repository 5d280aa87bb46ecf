// Part of the stand-in for the grid control library (shared/STANDIN.md): input maps, which tie keys to
// the grid's actions. A key mapped to SpreadActions.None does nothing in the grid and goes no further.
using System.Collections.Generic;
using System.Windows.Forms;

namespace FarPoint.Win.Spread
{
    public enum InputMapMode { WhenFocused, WhenAncestorOfFocused }

    /// <summary>The grid's actions that keys can be tied to.</summary>
    public static class SpreadActions
    {
        public static readonly object None = new object();
    }

    /// <summary>A key with its modifiers.</summary>
    public class Keystroke
    {
        public Keystroke(Keys keyCode, Keys modifiers) => Key = keyCode | modifiers;
        internal Keys Key { get; }
    }

    public class InputMap
    {
        private readonly Dictionary<Keys, object> actions = new Dictionary<Keys, object>();

        public void Put(Keystroke keystroke, object action) => actions[keystroke.Key] = action;

        internal bool TryGet(Keys key, out object action) => actions.TryGetValue(key, out action);
    }

    public partial class FpSpread
    {
        private readonly Dictionary<InputMapMode, InputMap> inputMaps = new Dictionary<InputMapMode, InputMap>();

        public InputMap GetInputMap(InputMapMode mode)
        {
            if (!inputMaps.TryGetValue(mode, out var map)) inputMaps[mode] = map = new InputMap();
            return map;
        }

        /// <summary>Keys that end an edit go to it; a key mapped to SpreadActions.None is taken here, so nothing else acts on it.</summary>
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            if (EditKey(keyData)) return true;
            foreach (var map in inputMaps.Values)
                if (map.TryGet(keyData, out var action) && action == SpreadActions.None) return true;
            return base.ProcessCmdKey(ref msg, keyData);
        }
    }
}
