' Holds one client's address, port, device id, status and MAC text alongside its TcpClient socket.
Option Strict On

Imports System
Imports Microsoft.VisualBasic
Imports System.Net.Sockets
Imports BCLWeldaRo
Imports System.ServiceProcess
Public Structure MyClient
    Public ipaddr As String
    Public port As String
    Public devid As Integer
    Public status As String
    Public macaddr As String
    Public socket As TcpClient
End Structure
