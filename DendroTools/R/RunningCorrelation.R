# DendroTools: Running Correlations.
# Pearson correlation of the two variables over a moving window of corrwindow years, given at
# the window's middle year (the earlier of the two for an even window), with its two-sided
# p-value and the critical |r| at p = 0.05 for the window; -99 where no full window of varying
# values exists.
# Reads RunningCorr_RData.txt (Year, Variable 1, Variable 2; rows of year 0 are padding and -99
# is missing); writes RunningCorr_ROutData.txt: three header lines, then one line per year.
# Dendro Tools replaces line 10 with the window size chosen on the form.
#
corrwindow<-21
options(digits=15)
dat<-read.table("RunningCorr_RData.txt",header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
dat[dat==-99]<-NA
years<-seq(min(dat[dat[,1]!=0,1]),length.out=nrow(dat))
x<-dat[match(years,dat[,1]),2]
y<-dat[match(years,dat[,1]),3]
t<-qt(0.975,corrwindow-2)
crit<-t/sqrt(corrwindow-2+t^2)
half<-(corrwindow-1)%/%2
out<-file("RunningCorr_ROutData.txt","w")
writeLines(c("Running Correlations",paste("Window",corrwindow),"Year\tr\tp\tcritical"),out)
for (i in seq_along(years)) {
  idx<-(i-half):(i-half+corrwindow-1)
  if (min(idx)<1 || max(idx)>length(years) || anyNA(c(x[idx],y[idx])) || sd(x[idx])==0 || sd(y[idx])==0) {
    cat(years[i],-99,-99,-99,sep="\t",file=out)
  } else {
    ct<-cor.test(x[idx],y[idx])
    cat(years[i],ct$estimate,ct$p.value,crit,sep="\t",file=out)
  }
  cat("\n",file=out)
}
close(out)
