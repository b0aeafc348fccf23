// Stand-ins for the Office type libraries that add-ins and hosts share (Office's core library,
// the add-in extensibility interface): only what the parts here use.
using System;

namespace Microsoft.Office.Core
{
    public enum MsoShapeType
    {
        msoAutoShape = 1,
        msoChart = 3,
        msoFormControl = 8,
        msoOLEControlObject = 12,
        msoPicture = 13,
        msoTextBox = 17,
    }

    public enum MsoTriState
    {
        msoTrue = -1,
        msoFalse = 0,
    }

    /// <summary>What a host asks an add-in for its ribbon.</summary>
    public interface IRibbonExtensibility
    {
        string GetCustomUI(string RibbonID);
    }

    /// <summary>The ribbon control whose callback the host calls.</summary>
    public interface IRibbonControl
    {
        string Id { get; }
        object Context { get; }
        string Tag { get; }
    }
}

namespace Extensibility
{
    public enum ext_ConnectMode
    {
        ext_cm_AfterStartup = 0,
        ext_cm_Startup = 1,
        ext_cm_External = 2,
        ext_cm_CommandLine = 3,
    }

    public enum ext_DisconnectMode
    {
        ext_dm_HostShutdown = 0,
        ext_dm_UserClosed = 1,
    }

    /// <summary>How a host loads and unloads a COM add-in.</summary>
    public interface IDTExtensibility2
    {
        void OnConnection(object application, ext_ConnectMode connectMode, object addInInst, ref Array custom);
        void OnDisconnection(ext_DisconnectMode RemoveMode, ref Array custom);
        void OnAddInsUpdate(ref Array custom);
        void OnStartupComplete(ref Array custom);
        void OnBeginShutdown(ref Array custom);
    }
}

namespace Office
{
    /// <summary>What a host tells a control it embeds: the document it sits in.</summary>
    public interface IEmbedded
    {
        object Container { get; set; }
    }
}
