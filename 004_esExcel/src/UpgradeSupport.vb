' Holds one shared default instance of the eSign manager class for use across the program.
Option Explicit On
Option Strict Off

Imports VB = Microsoft.VisualBasic

Module UpgradeSupport

    Friend eSigneSMan_definst As eSign.eSMan = New eSign.eSManClass

End Module
