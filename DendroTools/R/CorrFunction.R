# DendroTools: Correlation Function Analysis.
# Pearson correlations of each annual predictor with each month of the predictand, for the
# twelve months of the previous year (t-1) and of the current year (t), with two-sided p-values
# and the critical |r| at p = 0.05 for each block; -99 is missing, and a constant month gives
# r 0 and p 1.
# Reads CorrFunction_RPredictorData.txt, CorrFunction_RPredictandData.txt and
# CorrFunction_RPredictandLagData.txt; writes CorrFunction_ROut.txt: two header lines, then per
# predictor its name, and for each block the critical value and the month number, r and p of
# each month, one value a line.
read<-function(name) {
  dat<-read.table(name,header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
  dat[dat==-99]<-NA
  dat
}
options(digits=15)
predictors<-read("CorrFunction_RPredictorData.txt")
months<-list(read("CorrFunction_RPredictandLagData.txt"),read("CorrFunction_RPredictandData.txt"))
out<-file("CorrFunction_ROut.txt","w")
writeLines(c("Correlation Function Analysis",""),out)
for (v in 2:ncol(predictors)) {
  writeLines(names(predictors)[v],out)
  for (block in months) {
    n<-sum(complete.cases(predictors[,v],block[,2]))
    t<-qt(0.975,n-2)
    cat(t/sqrt(n-2+t^2),"\n",sep="",file=out)
    for (m in 1:12) {
      x<-predictors[,v]
      y<-block[,m+1]
      keep<-complete.cases(x,y)
      if (sd(x[keep])>0 && sd(y[keep])>0) {
        ct<-cor.test(x[keep],y[keep])
        r<-ct$estimate
        p<-ct$p.value
      } else {
        r<-0
        p<-1
      }
      cat(m,r,p,sep="\n",file=out)
    }
  }
}
close(out)
