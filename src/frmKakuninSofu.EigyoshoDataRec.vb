' Declares a private structure nested in the form that holds one record of two dates, two integers
' and text fields.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Partial Public Class frmKakuninSofu
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' As a Structure, assigning a record to another variable copies every field, so changes to the
    ''' copy do not affect the source.
    ''' </summary>
    Private Structure EigyoshoDataRec
        Dim dSubmitDate As Date
        Dim sMinCode As String
        Dim iPmtCheck0 As Integer
        Dim iPmtCheck1 As Integer
        Dim sPmtYear As String
        Dim sPmtNo As String
        Dim sPrefName As String
        Dim dAcceptDate As Date
        Dim sKyokaKubun As String
        Dim sOfficeName As String
        Dim sOfficeAddress As String
        Dim sOfficeTel As String
        Dim sTokuGyoshu As String
        Dim sHanGyoshu As String
        Dim sKeikanShiyoninName As String
        ''' <summary>
        ''' Three numbered name and trade pairs, suffixed 0 to 2, give fixed room for three entries
        ''' without an array.
        ''' </summary>
        Dim sSenninName0 As String
        Dim sSenninGyoshu0 As String
        Dim sSenninName1 As String
        Dim sSenninGyoshu1 As String
        Dim sSenninName2 As String
        Dim sSenninGyoshu2 As String
    End Structure

End Class
