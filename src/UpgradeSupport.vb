' Holds one shared clsPBH instance that any code in this assembly can use.
Option Strict Off
Option Explicit On
Friend Module UpgradeSupport

	Friend DataTransferInterfaceclsPBH_definst As DataTransferInterface.clsPBH = New DataTransferInterface.clsPBHClass

End Module
