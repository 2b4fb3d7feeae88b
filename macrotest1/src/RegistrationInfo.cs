/*
 * Declares an empty internal class with no members or behavior.
 */
namespace macrotest1
{
    class RegistrationInfo
    {
    }
}
