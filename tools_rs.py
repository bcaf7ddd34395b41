# helper (not committed): add hidden ResourceStrings members
import sys,re
p='/work/main/src/App/ResourceStrings.vb'
t=open(p,encoding='utf-8').read()
have=set(re.findall(r'Property (\w+)',t))
names=[n for n in sys.argv[1:] if n not in have]
if '        ' + "' Hidden strings" not in t:
    t=t.replace('    End Class',"\n        ' Hidden strings: each returns its own name.\n    End Class",1)
add=''.join(f'        Public Shared ReadOnly Property {n} As String = NameOf({n})\n' for n in names)
t=t.replace("    End Class",add+"    End Class",1)
open(p,'w',encoding='utf-8').write(t)
print(len(names),'added')
