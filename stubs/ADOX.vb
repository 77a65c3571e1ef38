' Stand-in for the ADO extensions COM library (ADOX), which is not to be had here: only the
' member the screens pass as a parameter type.
Namespace Global.ADOX
    Public Enum DataTypeEnum
        adVarChar = 200
    End Enum
End Namespace
