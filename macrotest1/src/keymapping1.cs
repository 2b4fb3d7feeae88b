/*
 * Declares an internal class holding a single public string field, keycode.
 */
namespace macrotest1
{
    class keymapping1
    {
        public string keycode;
    }
}
