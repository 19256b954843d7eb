Option Explicit On
Imports System.Timers
Imports System.IO.Ports
Imports System.ComponentModel 'ISynchronizeInvoke class
Imports System.Threading
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

End Class
