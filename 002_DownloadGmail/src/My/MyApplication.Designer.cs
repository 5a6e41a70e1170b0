namespace DownloadGmail.My
{
    /// <summary>
    /// Classe que representa a aplicação principal.
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCode("MyTemplate", "11.0.0.0")]
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    internal class MyApplication : Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase
    {
        // Construtor padrão da aplicação
        public MyApplication() : base()
        {
        }
    }
}
