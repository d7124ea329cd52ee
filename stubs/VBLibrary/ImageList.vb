' Replaces the ImageList control of the VB6 support library (VBLibrary.VB6ImageList): a form's
' holder of the Windows Forms ImageList whose pictures the trees and the toolbar show.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace VBLibrary
    Public Class VB6ImageList
        Inherits Component
        Implements VB6Component, ISupportInitialize

        Private mImageList As ImageList
        Private mMaskColor As Color

        Public Property ImageList As ImageList
            Get
                Return mImageList
            End Get
            Set(ByVal value As ImageList)
                mImageList = value
                If value IsNot Nothing AndAlso Not mMaskColor.IsEmpty Then value.TransparentColor = mMaskColor
            End Set
        End Property

        ''' <summary>The colour drawn as transparent in the pictures.</summary>
        Public Property MaskColor As Color
            Get
                Return mMaskColor
            End Get
            Set(ByVal value As Color)
                mMaskColor = value
                If mImageList IsNot Nothing Then mImageList.TransparentColor = value
            End Set
        End Property

        Public Property Name As String Implements VB6Component.Name
        Public Property Name6 As String Implements VB6Component.Name6
        Public Property ParentForm As Form Implements VB6Component.ParentForm

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
