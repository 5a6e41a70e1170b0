Module VariablesClases

    Public Emp As Empresa
    Public Cli As Cliente
    Public Hac As Hacienda
    Public Fact As Bill
    Public Email As CorreoElectronico

End Module
