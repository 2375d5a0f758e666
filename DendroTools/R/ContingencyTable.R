# DendroTools: Contingency Table Analysis.
# Each variable is classed by its own median (2x2) or quartiles (4x4) over the analysis years,
# each value in the first class whose quantile it does not exceed, so tied quantiles leave a class
# empty: rows are Variable 2's classes, columns Variable 1's, in ascending order.  The chi-squared
# test is taken over the classes that hold values; an empty class has expected counts of 0.
# Reads ContingencyTable_RData.txt (Year, Variable 1, Variable 2); writes ContingencyTable_ROut.txt:
# three header lines, the observed counts, two lines, the expected counts, two lines, then the
# p-value of the chi-squared test.  Table rows are tab-separated with no row name.
# Dendro Tools replaces line 10 with the table type chosen on the form (0 for 2x2, 1 for 4x4).
Table4x4<-0
options(digits=15)
dat<-read.table("ContingencyTable_RData.txt",header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
probs<-if (Table4x4==1) c(0.25,0.5,0.75) else 0.5
classes<-function(x) factor(findInterval(x,quantile(x,probs,names=FALSE),left.open=TRUE),levels=0:length(probs))
observed<-table(classes(dat[,3]),classes(dat[,2]))
rows<-rowSums(observed)>0
cols<-colSums(observed)>0
test<-suppressWarnings(chisq.test(observed[rows,cols]))
expected<-0*unclass(observed)
expected[rows,cols]<-test$expected
out<-file("ContingencyTable_ROut.txt","w")
writeLines(c("Contingency Table","","Observed"),out)
write.table(unclass(observed),out,sep="\t",quote=FALSE,row.names=FALSE,col.names=FALSE)
writeLines(c("","Expected"),out)
write.table(round(expected,4),out,sep="\t",quote=FALSE,row.names=FALSE,col.names=FALSE)
writeLines(c("","Chi-squared p-value"),out)
cat(test$p.value,"\n",sep="",file=out)
close(out)
