namespace DownloadGmail.My
{
    /// <summary>
    /// Módulo "My" do projeto: entrega My.Application e My.Computer.
    /// </summary>
    [Microsoft.VisualBasic.HideModuleName]
    [System.CodeDom.Compiler.GeneratedCode("MyTemplate", "11.0.0.0")]
    internal static class MyProject
    {
        private static readonly MyApplication m_Application = new MyApplication();
        private static readonly MyComputer m_Computer = new MyComputer();

        /// <summary>
        /// Retorna a aplicação (My.Application).
        /// </summary>
        [System.ComponentModel.Design.HelpKeyword("My.Application")]
        internal static MyApplication Application
        {
            get { return m_Application; }
        }

        /// <summary>
        /// Retorna o computador local (My.Computer).
        /// </summary>
        [System.ComponentModel.Design.HelpKeyword("My.Computer")]
        internal static MyComputer Computer
        {
            get { return m_Computer; }
        }
    }
}
