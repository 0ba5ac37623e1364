/*
 * Exposes the native SMTC.dll export SMTC_ThermFromResist as a static method mapping one double to
 * another.
 */
using System.Runtime.InteropServices;


namespace Galvivik.IO
{
    public class SMTC
    {

        [DllImport("SMTC.dll", EntryPoint="SMTC_ThermFromResist")]
        public static extern double ThermFromResist(double Resist);

    }
}
