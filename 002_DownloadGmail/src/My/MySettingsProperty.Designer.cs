namespace DownloadGmail.My
{
    /// <summary>
    /// Classe que representa as configurações do My.Settings.
    /// </summary>
    [Microsoft.VisualBasic.HideModuleName, System.Diagnostics.DebuggerNonUserCode]
    internal sealed class MySettingsProperty
    {
        /// <summary>
        /// Retorna as configurações da aplicação.
        /// </summary>
        [System.ComponentModel.Design.HelpKeyword("My.Settings")]
        internal static MySettings Settings
        {
            get { return MySettings.Default; }
        }
    }
}
