Imports System.Collections.Concurrent
Imports System.Runtime.ExceptionServices
Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>
''' The program's windows all live on the one thread of its message loop; the tests make, show and
''' pump them on one thread of their own too, so that the window manager's activation reaches the
''' windows' Activated handlers.
''' </summary>
Friend Module Fenetres
    Private ReadOnly travaux As New BlockingCollection(Of Action)

    Sub New()
        Dim fil As New Thread(Sub()
                                  For Each travail In travaux.GetConsumingEnumerable()
                                      travail()
                                  Next
                              End Sub)
        fil.SetApartmentState(ApartmentState.STA)
        fil.IsBackground = True
        fil.Start()
    End Sub

    ''' <summary>The program's default form instances, as its own code reaches them.</summary>
    ReadOnly Property Formes As Global.ConjugaisonsPrimaire.My.MyProject.MyForms
        Get
            Return Global.ConjugaisonsPrimaire.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Runs a test on the windows' thread, then closes every window that it left open.</summary>
    Sub Sur(test As Action)
        Dim erreur As ExceptionDispatchInfo = Nothing
        Dim fini As New ManualResetEventSlim
        travaux.Add(Sub()
                        Try
                            test()
                        Catch ex As Exception
                            erreur = ExceptionDispatchInfo.Capture(ex)
                        End Try
                        For Each f In Application.OpenForms.Cast(Of Form).ToArray()
                            f.Close()
                        Next
                        Pomper(Function() False, 200)
                        fini.Set()
                    End Sub)
        fini.Wait()
        If erreur IsNot Nothing Then erreur.Throw()
    End Sub

    ''' <summary>Lets the windows handle their messages until the condition holds or the time is up.</summary>
    Function Pomper(condition As Func(Of Boolean), Optional millisecondes As Integer = 10000) As Boolean
        Dim fin = DateTime.Now.AddMilliseconds(millisecondes)
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(10)
        Loop While DateTime.Now < fin
        Return False
    End Function

    ''' <summary>Does the gesture, then waits until a window of type T is active, its Activated handler run.</summary>
    Function Ouvre(Of T As Form)(geste As Action) As T
        geste()
        Assert.True(Pomper(Function() TypeOf Form.ActiveForm Is T), GetType(T).Name & " ne s'est pas ouverte")
        Return CType(Form.ActiveForm, T)
    End Function

    ''' <summary>The main menu, shown and active, as the program starts it.</summary>
    Function Menu() As Conjugaisons
        Return Ouvre(Of Conjugaisons)(Sub() Formes.Conjugaisons.Show())
    End Function

    ''' <summary>Clicks a tense button and returns the table's lines, each run of spaces and tabs made one space.</summary>
    Function Table(bouton As Button, conjugaison As RichTextBox) As String()
        bouton.PerformClick()
        Return conjugaison.Text.Replace(vbCr, "").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).
            Select(Function(ligne) Regex.Replace(ligne, "[ \t]+", " ").Trim()).ToArray()
    End Function
End Module
