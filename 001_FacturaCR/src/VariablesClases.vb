''' <summary>
''' Holds program-wide public references to the clsEmpresa, clsCliente, Hacienda, Bill and
''' CorreoElectronico objects.
''' </summary>
Module VariablesClases

    Public Emp As clsEmpresa
    Public Cli As clsCliente
    Public Hac As Hacienda
    Public Fact As Bill
    Public Email As CorreoElectronico

End Module
