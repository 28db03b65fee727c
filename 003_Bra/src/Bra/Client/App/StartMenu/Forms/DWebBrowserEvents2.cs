/*
 * Declares a COM dispatch event interface that a browser control calls when it wants to open a new
 * window, passing the target URLs and a cancel flag the handler can write back.
 */
using System;
using System.Runtime.InteropServices;

namespace Bra.Client.App.StartMenu.Forms
{
    /// <summary>
    /// WebBrowserコントロールのイベント(NewWindow3)を受け取るためのインターフェイス
    /// </summary>
    [ComImport, Guid("34A715A0-6587-11D0-924A-0020AFC7AC4D")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface DWebBrowserEvents2
    {
        /// <summary>
        /// Dispatch members are matched by this ID rather than by name, so NewWindow3 calls reach
        /// the handler only while the ID stays as it is.
        /// </summary>
        [DispId(273)]
        void NewWindow3([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object pDisp, [In, Out] ref bool cancel, [In] uint dwFlags, [In] string bstrUrlContext, [In] string bstrUrl);
    }
}
