/*
 * Turns a WPF Key into the character the current keyboard layout would type for it, using user32
 * calls, so key input can be checked against digits and semicolons. GetCharFromKey converts the
 * key to a virtual key, reads the live keyboard state, maps the key to a scan code and asks
 * ToUnicode for the text. IsValidNumChar builds its check on that result.
 */
using System;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Input;

namespace SMS_Messenger
{
    class CharsHelper
    {
        public enum MapType : uint
        {
            MAPVK_VK_TO_VSC = 0x0,
            MAPVK_VSC_TO_VK = 0x1,
            MAPVK_VK_TO_CHAR = 0x2,
            MAPVK_VSC_TO_VK_EX = 0x3,
        }

        [DllImport("user32.dll")]
        public static extern int ToUnicode(
            uint wVirtKey,
            uint wScanCode,
            byte[] lpKeyState,
            [Out, MarshalAs(UnmanagedType.LPWStr)]
            StringBuilder pwszBuff,
            int cchBuff,
            uint wFlags);

        [DllImport("user32.dll")]
        public static extern bool GetKeyboardState(byte[] lpKeyState);

        [DllImport("user32.dll")]
        public static extern uint MapVirtualKey(uint uCode, MapType uMapType);

        public static char GetCharFromKey(Key key)
        {
            // Space is the fallback when ToUnicode returns 0 (no character) or -1 (dead key), so
            // IsValidNumChar rejects those keys.
            char ch = ' ';

            int virtualKey = KeyInterop.VirtualKeyFromKey(key);
            // GetKeyboardState fills one byte per virtual key, so 256 entries are needed; this
            // state lets ToUnicode apply Shift and similar modifiers.
            byte[] keyboardState = new byte[256];
            GetKeyboardState(keyboardState);

            uint scanCode = MapVirtualKey((uint)virtualKey, MapType.MAPVK_VK_TO_VSC);
            // Capacity 2 is passed as the buffer size; when ToUnicode writes more than one unit,
            // only the first character is kept.
            StringBuilder stringBuilder = new StringBuilder(2);

            int result = ToUnicode((uint)virtualKey, scanCode, keyboardState, stringBuilder, stringBuilder.Capacity, 0);
            switch (result)
            {
                case -1:
                    break;
                case 0:
                    break;
                case 1:
                    ch = stringBuilder[0];
                    break;
                default:
                    ch = stringBuilder[0];
                    break;
            }
            return ch;
        }

        public static bool IsValidNumChar(Key key)
        {
            var ch = GetCharFromKey(key);
            // The semicolon is accepted because SendWindow splits recipient numbers on it.
            return ch == ';' || Char.IsDigit(ch);
        }
    }
}
