' Stand-in for ElnetoInterfaceEngine, the host's interface to the property page of a module.
Namespace ElnetoInterfaceEngine

	Public Interface IModulePropAPI
		Sub SetHost(ByRef theHost As Object)
		ReadOnly Property Dirty() As Boolean
		Sub ResetHotHelp()
		Sub Apply()
		Sub LoadValues()
		Function SendPropMessage(ByRef theMessage As String, ByRef theData As String) As String
	End Interface

End Namespace
