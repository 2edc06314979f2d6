' Declares the enums shared by checkout controls and their COM hosts.
Option Strict On
Option Explicit On 

Imports System.Runtime.InteropServices

Namespace UI.Controls
''' <summary>
''' Made COM-visible because DistributePayment in the event interface takes this type.
''' </summary>
<ComVisible(True)> _
Public Enum DistributionOptions As Integer
    ShowWindow = 0
    TodaysTreatment = 1
    OldestPatient = 2
    OldestFamily = 3
End Enum

''' <summary>
''' Each member is a distinct power of two, so values combine with Or. For example, Clicked Or
''' SelectProvider gives 65. SelectToothNumber uses 4096, the highest bit, despite its place in the
''' list.
''' </summary>
<ComVisible(False)> _
<Flags()> _
Public Enum HandledEvents As Integer
    Clicked = 1
    LinkClicked = 2
    SelectServiceCode = 4
    AddTreatmentCode = 8
    ChangeCoverage = 16
    SelectToothNumber = 4096
    SelectUDDBS = 32
    SelectProvider = 64
    SelectDollarAmount = 128
    SelectSurface = 256
    PrintInsuranceClaim = 512
    IssuePayment = 1024
    DistributePayment = 2048
End Enum

<ComVisible(False)> _
Public Enum LinkRequestTypes As Integer
    Patient = 0
    Appointment = 1
    Receipt = 2
    FamilyTable = 3
    Transaction = 4
    Aging = 5
    ReCalcBalance = 6
    ForceReCalcBalance = 7
    TransactionHistory = 8
End Enum
End Namespace
