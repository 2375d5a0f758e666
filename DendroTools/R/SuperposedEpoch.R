# DendroTools: Superposed Epoch Analysis.
# For each lag k from -lagyears to lagyears, the mean departure from the series mean at the event
# years plus k is compared with resamplecount composites of as many years drawn at random: p is
# the share of random composites whose absolute departure reaches the observed one (two-sided).
# Reads SuperposedEpoch_RData.txt (years in column 1, the series in column 2); writes
# SuperposedEpoch_ROut.txt: three header lines, then one "k<TAB>p" line per lag.
# Dendro Tools replaces lines 10 to 12 with the event years, the lag and the resample count.
#
#
eventyears<-c(1816,1883)
lagyears<-5
resamplecount<-1000
dat<-read.table("SuperposedEpoch_RData.txt",header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
dat<-dat[dat[,2]!=-99,]
series<-dat[,2]-mean(dat[,2])
set.seed(1)
out<-file("SuperposedEpoch_ROut.txt","w")
writeLines(c("Superposed Epoch Analysis",paste("Resamples",resamplecount),"Lag\tp"),out)
for (k in -lagyears:lagyears) {
  values<-series[match(eventyears+k,dat[,1])]
  values<-values[!is.na(values)]
  random<-replicate(resamplecount,mean(sample(series,length(values))))
  cat(k,"\t",mean(abs(random)>=abs(mean(values))),"\n",sep="",file=out)
}
close(out)
