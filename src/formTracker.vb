''' <summary>
''' Holds the one open instance of each form, so a form can hide, close or replace another.
''' </summary>
Module formTracker
    Public frmhome As home
    Public frmimageViewer As imageViewer
    Public frmimageViewer2 As imageViewer2
    Public frmimageViewer3A As imageViewer3a
End Module
