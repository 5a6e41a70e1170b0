namespace DownloadGmail.My
{
    /// <summary>
    /// Classe das configurações do My.Settings (o projeto não define nenhuma).
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGenerated]
    [System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0")]
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
    internal sealed partial class MySettings : System.Configuration.ApplicationSettingsBase
    {
        private static readonly MySettings defaultInstance = (MySettings)System.Configuration.ApplicationSettingsBase.Synchronized(new MySettings());

        /// <summary>
        /// Retorna a instância padrão das configurações.
        /// </summary>
        public static MySettings Default
        {
            get { return defaultInstance; }
        }
    }
}
