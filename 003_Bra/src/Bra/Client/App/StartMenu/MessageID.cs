/*
 * Lists the message codes passed to the message display helper. Members get sequential values
 * starting with None as 0, so the digits in a name are not its numeric value; for example
 * BSMS_00010 is 1 and BSMS_1010 is 2.
 */
using System.Windows.Forms;

using Bra.Client.App.StartMenu.Config;
using Bra.Client.App.StartMenu.Utilities;

using Bra.Client.App.StartMenu.Forms;

namespace Bra.Client.App.StartMenu
{
    /// <summary>
    /// メッセージコード列挙型
    /// </summary>
    public enum MessageID
    {
        None,
        BSMS_00010,
        BSMS_1010,
        BSMS_1020,
        BSMS_1030,
        BSMS_1040,
        BSMS_1050,
        BSMS_1060,
        BSMS_1070,
        BSMS_1080,
        BSMS_1090,
        BSMS_1100,
        BSMS_1110,
        BSMS_1120,
        BSMS_1130,
        BSMS_1140,
        BSMS_1160,
        BSMS_1180,
        BSMS_1190,
        BSMS_1210,
        BSMS_1220,
        BSMS_1230,
        BSMS_1240,
        BSMS_1250,
        BSMS_1260,
        BSMS_1270,
        BSMS_1280,
        BSMS_1290,
        BSMS_1300,
        BSMS_1310,
        BSMS_1320,
        BSMS_1330,
        BSMS_2020
    }
}
