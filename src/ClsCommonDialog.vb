' Declares an empty public class with no fields, properties or methods.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Public Class ClsCommonDialog

End Class
